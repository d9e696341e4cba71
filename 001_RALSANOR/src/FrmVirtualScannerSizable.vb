Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Threading

Partial Class FrmVirtualScannerSizable
    Inherits BaseForm

    Public Declare Function GetDC Lib "user32" (ByVal hwnd As Int32) As Int32

    Public Declare Function BitBlt Lib "gdi32" (ByVal hDestDC As Int32, ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hSrcDC As Int32, ByVal xSrc As Int32, ByVal ySrc As Int32, ByVal dwRop As Int32) As Int32

    ''' <summary>
    ''' Pairs a control name with a rectangle in front-panel image coordinates; the name is later
    ''' passed to Controls.Find, so it must equal the Name of a direct child of the panel being
    ''' searched. Because Rectangle is a structure, Bounds returns a copy, which is why
    ''' CreatePanelHotSpots shifts a hotspot by assigning a whole new Rectangle instead of changing
    ''' X or Y.
    ''' </summary>
    Private Class ControlInfo
        Private _Name As String
        Private _Bounds As Rectangle
        Public Sub New(ByVal Name As String, ByVal Bounds As Rectangle)
            _Name = Name
            _Bounds = Bounds
        End Sub

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        Public Property Bounds() As Rectangle
            Get
                Return _Bounds
            End Get
            Set(ByVal value As Rectangle)
                _Bounds = value
            End Set
        End Property
    End Class

#Region " Variables "

    ''' <summary>
    ''' Width divided by height of the default form size, caption included, fixed at load;
    ''' CommonSetSizes derives every new height from it so the panel image keeps its proportions.
    ''' </summary>
    Public Ratio As Single
    ''' <summary>
    ''' Stays False until the end of Me_Load, so Resize events raised while the form is first sized
    ''' neither store a size nor reposition the overlays.
    ''' </summary>
    Private FormFinishedLoading As Boolean
    ''' <summary>
    ''' Set first in Me_FormClosed; TimerEvent checks it so that any later tick does no capture
    ''' work.
    ''' </summary>
    Private FormIsClosing As Boolean
    ''' <summary>
    ''' Ticks every 100 ms; because Me_Load sets SynchronizingObject, its Elapsed handler runs on
    ''' the form's own thread.
    ''' </summary>
    Private Timer As New System.Timers.Timer(100)
    ''' <summary>
    ''' Step factor for each grow or shrink, set to 1.1 in Me_Load.
    ''' </summary>
    Private Scale1 As Single
    ''' <summary>
    ''' Bitmap that ShowHotSpots draws the hotspot outlines into.
    ''' </summary>
    Private Map As Bitmap
    ''' <summary>
    ''' Displayed panel width divided by captured image width, recomputed every tick; it is zero
    ''' until the first tick, which makes every hit-test function return Nothing.
    ''' </summary>
    Private MapScaleX As Single
    Private MapScaleY As Single
    ''' <summary>
    ''' Form size picked in Me_Load from ScannerClass and VerticalMode, plus the caption height;
    ''' Reset Size returns to it.
    ''' </summary>
    Private DefaultPanelSize As Size
    ''' <summary>
    ''' Form location saved just before going full screen; Reset Size moves the form back to it.
    ''' </summary>
    Private Location1 As System.Drawing.Point
    ''' <summary>
    ''' Background thread started on a knob press that calls KnobHold after 1.5 s; releasing the
    ''' mouse aborts it.
    ''' </summary>
    Private KnobHoldThread As Thread
    ''' <summary>
    ''' Name of the knob that arrow keys and drags rotate, or empty when no knob has focus; it is
    ''' cleared on every left press before a new knob can take it.
    ''' </summary>
    Private KnobFocuesd As String = String.Empty
    ''' <summary>
    ''' Button rectangles in image coordinates; HotspotAtPoint searches this list before
    ''' HotspotsKnob, so a point inside both resolves to the button.
    ''' </summary>
    Private Hotspots As New List(Of ControlInfo)
    ''' <summary>
    ''' Knob areas, tested only when no button rectangle matched.
    ''' </summary>
    Private HotspotsKnob As New List(Of ControlInfo)
    ''' <summary>
    ''' The three softkey rectangles, filled only for the SDS radio types; shifted into panel-image
    ''' coordinates only while the main form is not minimized.
    ''' </summary>
    Private HotspotsSoftkeys As New List(Of ControlInfo)
    ''' <summary>
    ''' Rectangle covering Display1 in image coordinates; display clicks, double-clicks and moves
    ''' are forwarded only inside it.
    ''' </summary>
    Private HotspotsDisplay As New List(Of ControlInfo)
    ''' <summary>
    ''' Curved button outlines built only for the FrontPanel_DMA1 radio types; they are hit-tested
    ''' only when no rectangle hotspot matched.
    ''' </summary>
    Private gpButton1 As System.Drawing.Drawing2D.GraphicsPath
    Private gpButton2 As System.Drawing.Drawing2D.GraphicsPath
    ''' <summary>
    ''' Backing field for MainFormMinimized; CreatePanelHotSpots reads it directly to choose the
    ''' softkey offsets.
    ''' </summary>
    Private _MainFormMinimized As Boolean
    ''' <summary>
    ''' Request flag set when the main form becomes minimized; the next tick places the overlays,
    ''' after a marker image exists, and clears it.
    ''' </summary>
    Private ProcessSetDisplayLocationSize As Boolean
    ''' <summary>
    ''' True from a knob press until the pointer drags the knob; the hold thread calls KnobHold only
    ''' if it is still True after 1.5 s.
    ''' </summary>
    Private _KnobLongPress As Boolean
    ''' <summary>
    ''' Vertical offset added to every forwarded display mouse event, set per radio type by
    ''' CreatePanelHotSpots; for example -32 for the DMA panels, whose horizontal display area
    ''' starts at y 32.
    ''' </summary>
    Private FactorY As Integer

#End Region

#Region " Form "

    ''' <summary>
    ''' Sizes the form for the scanner class and orientation, sets up the helper control window, the
    ''' timer and the context menu, and moves the mute checkbox onto the panel. FormFinishedLoading
    ''' is set last, so the Resize events caused by assigning Me.Size here skip the size-storing
    ''' part of Me_Resize.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        Me.Location = FrmVirtualScannerSizableLocation
        ' The default sizes are fixed per ScannerClass and VerticalMode; a class outside 1 to 5
        ' leaves DefaultPanelSize at 0 by 0 before the caption height is added.
        Select Case ScannerClass
            Case 1
                If Not VerticalMode Then
                    DefaultPanelSize = New Size(674, 205)
                Else
                    DefaultPanelSize = New Size(508, 374)
                End If
            Case 2, 5
                If Not VerticalMode Then
                    DefaultPanelSize = New Size(741, 200)
                Else
                    DefaultPanelSize = New Size(306, 470)
                End If
            Case 3
                If Not VerticalMode Then
                    DefaultPanelSize = New Size(766, 185)
                Else
                    DefaultPanelSize = New Size(466, 400)
                End If
            Case 4
                If Not VerticalMode Then
                    DefaultPanelSize = New Size(658, 295)
                Else
                    ' Vertical class 4 uses the narrower 324-pixel width for the same three radio
                    ' types for which TimerEvent draws frequency display markers.
                    Select Case _RadioType
                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                            DefaultPanelSize = New Size(324, 575)
                        Case Else
                            DefaultPanelSize = New Size(394, 575)
                    End Select
                End If
        End Select
        ' Ratio is computed after this addition, so it includes the caption; for example 741 by
        ' 200 with a 23-pixel caption gives 741 by 223 and a ratio of about 3.32.
        DefaultPanelSize.Height += SystemInformation.CaptionHeight
        FrmVirtualScannerSizableSize = DefaultPanelSize
        Me.Size = FrmVirtualScannerSizableSize


        ' With OnTop set, only this window is kept topmost; the main form gives up TopMost.
        If OnTop Then
            fMain.TopMost = False
            Me.TopMost = True
        End If

        ' Assigning the property runs its setter, which shows or hides the display overlays and
        ' calls CreatePanelHotSpots; this is where the hotspot lists are first built.
        MainFormMinimized = fMain.WindowState = FormWindowState.Minimized

        ' Any existing ScannerControl window is closed and disposed before a fresh one is shown
        ' with this form as owner, so only one instance is left open.
        If ScannerControl1 IsNot Nothing Then
            ScannerControl1.Close()
            ScannerControl1.Dispose()
            ScannerControl1 = Nothing
        End If
        ScannerControl1 = New ScannerControl
        ScannerControl1.Show(Me)
        ScannerControl1.FullStyle = ControlBoxFullStyle
        ScannerControl_ABC_UserMoved = False
        fMain.SetScannerControl_ABC_Location()
        Me.Text = _
            _RadioType.ToString & " Virtual Scanner"

        SetContextMenuStrip()

        Scale1 = 1.1
        Ratio = DefaultPanelSize.Width / DefaultPanelSize.Height
        ' The handler is removed again in Me_FormClosed before the timer is disposed.
        AddHandler Timer.Elapsed, AddressOf TimerEvent
        Timer.SynchronizingObject = Me
        Timer.Start()
        ' The first front panel found has its three knobs unfocused, so no knob takes arrow keys
        ' when the window opens.
        If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.SetFocus = False
            VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.SetFocus = False
            VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.SetFocus = False
        ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_HP1.ScannerKnob1.SetFocus = False
            VirtualScanner1.FrontPanel_HP1.ScannerKnob2.SetFocus = False
            VirtualScanner1.FrontPanel_HP1.ScannerKnob3.SetFocus = False
        ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.SetFocus = False
            VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.SetFocus = False
            VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.SetFocus = False
        End If
        KnobFocuesd = String.Empty
        PanelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        ' The mute checkbox moves from VirtualScanner1.Panel1 onto PanelPanel while this form is
        ' open; Me_FormClosed puts it back.
        VirtualScanner1.Panel1.Controls.Remove(VirtualScanner1.Mute_CheckBox)
        PanelPanel.Controls.Add(VirtualScanner1.Mute_CheckBox)
        SetMuteLocation()
        ' DoEvents lets queued resize and layout messages run while FormFinishedLoading is still
        ' False, so they too skip the size-storing path.
        Application.DoEvents()
        FormFinishedLoading = True
    End Sub

    ''' <summary>
    ''' Keeps the helper control window beside this form and stores the location, which Me_Load
    ''' reads on the next opening.
    ''' </summary>
    Private Sub Me_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        fMain.SetScannerControl_ABC_Location()
        FrmVirtualScannerSizableLocation = Me.Location
    End Sub

    ''' <summary>
    ''' After loading, every resize stores the new size and reruns overlay placement, which acts
    ''' only while the main form is minimized; the helper window and mute checkbox follow on every
    ''' resize.
    ''' </summary>
    Public Sub Me_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If FormFinishedLoading Then
            FrmVirtualScannerSizableSize = Me.Size
            SetDisplayLocationSize()
        End If
        fMain.SetScannerControl_ABC_Location()
        SetMuteLocation()
    End Sub

    ''' <summary>
    ''' Only the sign of Delta matters: a negative delta shrinks by one step, while zero or positive
    ''' grows by one step, so a multi-notch delta still makes a single step.
    ''' </summary>
    Private Sub Me_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        If e.Delta < 0 Then
            CommonSetSizes(False)
        Else
            CommonSetSizes(True)
        End If
    End Sub

    ''' <summary>
    ''' Teardown order: the closing flag first so any further tick bails out, then the timer is
    ''' unhooked and disposed and the paths are freed, then the main form's view state is reset, and
    ''' the mute checkbox is returned to VirtualScanner1.Panel1 before the form disposes itself.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, _
                        ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        FormIsClosing = True
        If Timer IsNot Nothing Then
            RemoveHandler Timer.Elapsed, AddressOf TimerEvent
            Timer.Dispose()
        End If
        If gpButton1 IsNot Nothing Then gpButton1.Dispose()
        If gpButton2 IsNot Nothing Then gpButton2.Dispose()
        fMain.SelLocations()
        ViewType = 0
        fMain.CheckMenuView()
        VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.Mute_CheckBox)
        MyBase.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' On a left press, clears knob focus, maps the point to a button or knob hotspot and presses
    ''' the matching control found by name; if no rectangle matched, the DMA curved buttons are
    ''' tested. Softkeys are checked on their own afterwards, so one press can reach both a button
    ''' and a softkey.
    ''' </summary>
    Private Sub PanelPanel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelPanel.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.SetFocus = False
                VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.SetFocus = False
                VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.SetFocus = False
            ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                VirtualScanner1.FrontPanel_HP1.ScannerKnob1.SetFocus = False
                VirtualScanner1.FrontPanel_HP1.ScannerKnob2.SetFocus = False
                VirtualScanner1.FrontPanel_HP1.ScannerKnob3.SetFocus = False
            ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.SetFocus = False
                VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.SetFocus = False
                VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.SetFocus = False
            End If
            KnobFocuesd = String.Empty
            Dim h As ControlInfo = HotspotAtPoint(e.Location)
            If h IsNot Nothing Then
                Dim control() As Control = Nothing
                ' Keypad_A1 is searched first; the first container that exists decides where the
                ' name is looked up, and Find with False searches only direct children.
                If VirtualScanner1.Keypad_A1 IsNot Nothing Then
                    control = VirtualScanner1.Keypad_A1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_DMA1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_HP1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_SDS1.Controls.Find(h.Name, False)
                End If
                ' Find returns an empty array when the name is not a direct child, so the length
                ' test keeps control(0) from failing.
                If control IsNot Nothing AndAlso control.Length > 0 Then
                    ' Button presses set the control's pressed state and tell VirtualScanner1 the
                    ' button's name.
                    Dim b1 As Button_Type_1 = TryCast(control(0), Button_Type_1)
                    If b1 IsNot Nothing Then
                        b1.MouseDown1 = True
                        VirtualScanner1.ButtonMouseDown(b1.Name)
                    End If
                    Dim b2 As Button_Type_2 = TryCast(control(0), Button_Type_2)
                    If b2 IsNot Nothing Then
                        b2.MouseDown1 = True
                        VirtualScanner1.ButtonMouseDown(b2.Name)
                    End If
                    Dim k1 As KnobType2 = TryCast(control(0), KnobType2)
                    If k1 IsNot Nothing Then
                        k1.SetFocus = True
                        KnobFocuesd = k1.Name
                        _KnobLongPress = True
                        ' A knob press starts a background thread that waits 1.5 s and then, if
                        ' the flag is still True, calls KnobHold. Dragging the knob clears the
                        ' flag and releasing the mouse aborts the thread, so only a still press
                        ' held past 1.5 s counts as a hold. KnobHold then runs on that worker
                        ' thread, not the UI thread.
                        KnobHoldThread = New Thread(
                            Sub()
                                Thread.Sleep(1500)
                                If _KnobLongPress Then
                                    Test.d(k1.Name & ",KnobHold")
                                    VirtualScanner1.KnobHold(k1.Name)
                                End If
                            End Sub)
                        KnobHoldThread.Start()
                    End If
                    Dim k2 As KnobType3 = TryCast(control(0), KnobType3)
                    If k2 IsNot Nothing Then
                        k2.SetFocus = True
                        KnobFocuesd = k2.Name
                        _KnobLongPress = True
                        KnobHoldThread = New Thread(
                            Sub()
                                Thread.Sleep(1500)
                                If _KnobLongPress Then
                                    Test.d(k2.Name & ",KnobHold")
                                    VirtualScanner1.KnobHold(k2.Name)
                                End If
                            End Sub)
                        KnobHoldThread.Start()
                    End If
                End If
            ElseIf gpButton1 IsNot Nothing Then
                Dim hp As Point = HotspotAtPoint1(e.Location)
                If Not hp = Nothing Then
                    If gpButton1.IsVisible(hp) Then
                        VirtualScanner1.FrontPanel_DMA1.MouseDown18 = True
                    ElseIf gpButton2.IsVisible(hp) Then
                        VirtualScanner1.FrontPanel_DMA1.MouseDown19 = True
                    End If
                End If
            End If

            ' Softkey areas exist only for the SDS radio types, so for other panels this lookup
            ' returns Nothing.
            Dim h1 As ControlInfo = HotspotSoftkeysAtPoint(e.Location)
            If h1 IsNot Nothing Then
                ' The name is joined with ",mousedown" and matched against the three softkey
                ' names; any other name falls through with no action.
                Select Case h1.Name & ",mousedown"
                    Case "SoftKey1,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey1")
                    Case "SoftKey2,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey2")
                    Case "SoftKey3,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey3")
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left release mirrors MouseDown for buttons and curved buttons and ends any softkey press;
    ''' a right release opens the context menu at the cursor. Knobs need no release step here.
    ''' </summary>
    Private Sub PanelPanel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelPanel.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim h As ControlInfo = HotspotAtPoint(e.Location)
            If h IsNot Nothing Then
                Dim control() As Control = Nothing
                If VirtualScanner1.Keypad_A1 IsNot Nothing Then
                    control = VirtualScanner1.Keypad_A1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_DMA1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_HP1.Controls.Find(h.Name, False)
                ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                    control = VirtualScanner1.FrontPanel_SDS1.Controls.Find(h.Name, False)
                End If
                If control IsNot Nothing AndAlso control.Length > 0 Then
                    Dim b1 As Button_Type_1 = TryCast(control(0), Button_Type_1)
                    If b1 IsNot Nothing Then
                        b1.MouseDown1 = False
                        VirtualScanner1.ButtonMouseUp(b1.Name)
                    End If
                    Dim b2 As Button_Type_2 = TryCast(control(0), Button_Type_2)
                    If b2 IsNot Nothing Then
                        b2.MouseDown1 = False
                        VirtualScanner1.ButtonMouseUp(b2.Name)
                    End If
                End If
            ElseIf gpButton1 IsNot Nothing Then
                Dim hp As Point = HotspotAtPoint1(e.Location)
                If Not hp = Nothing Then
                    If gpButton1.IsVisible(hp) Then
                        VirtualScanner1.FrontPanel_DMA1.MouseDown18 = False
                    ElseIf gpButton2.IsVisible(hp) Then
                        VirtualScanner1.FrontPanel_DMA1.MouseDown19 = False
                    End If
                End If
            End If
            ' A single call ends the softkey press, whichever of the three softkeys was pressed.
            Dim h1 As ControlInfo = HotspotSoftkeysAtPoint(e.Location)
            If h1 IsNot Nothing Then
                VirtualScanner1.Display1.Display_MouseUp1()
            End If
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
        ' This runs for every mouse button; aborting the hold thread cancels a long-press that has
        ' not fired yet, and the check skips it only before any knob has ever been pressed.
        If KnobHoldThread IsNot Nothing Then KnobHoldThread.Abort()
    End Sub

    ''' <summary>
    ''' Clicks inside the display rectangle go to Display1 with the point in image coordinates and Y
    ''' shifted by FactorY, while X is passed unshifted. For example, on a horizontal DMA panel a
    ''' click that maps to (150, 50) reaches Display1 as (150, 18).
    ''' </summary>
    Private Sub PanelPanel_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelPanel.MouseClick
        Dim h As ControlInfo = HotspotDisplayAtPoint(e.Location)
        If h IsNot Nothing Then
            Dim p As Point = HotspotAtPoint1(e.Location)
            If Not p = Nothing Then
                VirtualScanner1.Display1.Display_MouseClick(Nothing, _
                    New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, p.X, p.Y + FactorY, e.Delta))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on a knob shows its pressed state for 200 ms on a worker thread and calls
    ''' KnobDoubleClick; unlike MouseDown, only the three front panel types are searched here.
    ''' </summary>
    Private Sub PanelPanel_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelPanel.MouseDoubleClick
        Dim h As ControlInfo = HotspotAtPoint(e.Location)
        If h IsNot Nothing Then
            Dim control() As Control = Nothing
            If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                control = VirtualScanner1.FrontPanel_DMA1.Controls.Find(h.Name, False)
            ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                control = VirtualScanner1.FrontPanel_HP1.Controls.Find(h.Name, False)
            ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                control = VirtualScanner1.FrontPanel_SDS1.Controls.Find(h.Name, False)
            End If
            If control IsNot Nothing AndAlso control.Length > 0 Then
                Dim k1 As KnobType2 = TryCast(control(0), KnobType2)
                If k1 IsNot Nothing Then
                    ' KnobPressThread sleeps, so it runs on its own thread and the UI keeps
                    ' responding during the 200 ms press.
                    Dim t As New Thread(AddressOf KnobPressThread)
                    t.Start(k1.Name)
                    VirtualScanner1.KnobDoubleClick(k1.Name)
                End If
                Dim k2 As KnobType3 = TryCast(control(0), KnobType3)
                If k2 IsNot Nothing Then
                    Dim t As New Thread(AddressOf KnobPressThread)
                    t.Start(k2.Name)
                    VirtualScanner1.KnobDoubleClick(k2.Name)
                End If
            End If
        End If
        ' A double-click inside the display is forwarded the same way as a click, with Y shifted
        ' by FactorY.
        Dim h1 As ControlInfo = HotspotDisplayAtPoint(e.Location)
        If h1 IsNot Nothing Then
            Dim p As Point = HotspotAtPoint1(e.Location)
            If Not p = Nothing Then
                VirtualScanner1.Display1.Display_MouseDoubleClick(Nothing, _
                    New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, p.X, p.Y + FactorY, e.Delta))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every move inside the display goes to Display1, whatever buttons are held. With the left
    ''' button held over any hotspot while a knob has focus, the drag rotates that knob; the hotspot
    ''' under the pointer does not matter, only KnobFocuesd.
    ''' </summary>
    Private Sub PanelPanel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelPanel.MouseMove
        ' MoveCount persists across calls and slows rotation down: a KnobType2 knob turns on every
        ' sixth qualifying move, a KnobType3 knob on every move, and any other type, which leaves
        ' count at 0, also on every move.
        Static MoveCount As Integer
        Dim h As ControlInfo = HotspotDisplayAtPoint(e.Location)
        If h IsNot Nothing Then
            Dim p As Point = HotspotAtPoint1(e.Location)
            If Not p = Nothing Then
                VirtualScanner1.Display1.Display_MouseMove(Nothing, _
                    New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, p.X, p.Y + FactorY, e.Delta))
            End If
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim h1 As ControlInfo = HotspotAtPoint(e.Location)
            If h1 IsNot Nothing Then
                Dim control() As Control = Nothing
                ' x is an inset taken off the knob's width and height before halving: 0 for DMA
                ' panels and 14 for HP and SDS panels.
                Dim x As Integer
                Dim count As Integer
                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(KnobFocuesd) Then
                        control = VirtualScanner1.FrontPanel_DMA1.Controls.Find(KnobFocuesd, False)
                    End If
                    x = 0
                ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(KnobFocuesd) Then
                        control = VirtualScanner1.FrontPanel_HP1.Controls.Find(KnobFocuesd, False)
                    End If
                    x = 14
                ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                    If Not String.IsNullOrEmpty(KnobFocuesd) Then
                        control = VirtualScanner1.FrontPanel_SDS1.Controls.Find(KnobFocuesd, False)
                    End If
                    x = 14
                End If
                ' control stays Nothing when no knob has focus, so nothing rotates.
                If control IsNot Nothing Then
                    If TypeOf control(0) Is KnobType2 Then
                        count = 6
                    ElseIf TypeOf control(0) Is KnobType3 Then
                        count = 1
                    End If
                    MoveCount += 1
                    If MoveCount < count Then
                        Exit Sub
                    Else
                        MoveCount = 0
                    End If
                    ' The pointer is scaled into image coordinates, made relative to the knob's
                    ' top-left corner and then to its centre. For example, on a DMA panel a knob
                    ' at Left 600 and 60 wide, with the pointer scaled to x 640, gives X0 40 and
                    ' knob_bounds.X 30, so MouseMove receives 10.
                    Dim X0 As Integer = (CInt(e.X / MapScaleX) - control(0).Left)
                    Dim Y0 As Integer = (CInt(e.Y / MapScaleY) - control(0).Top)
                    Dim knob_bounds As Point = New Point(((control(0).Width - x) / 2), _
                        ((control(0).Height - x) / 2))
                    ' Dragging cancels the pending long-press, so a turn is not also taken as a
                    ' hold.
                    _KnobLongPress = False
                    MouseMove(X0 - knob_bounds.X, Y0 - knob_bounds.Y)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the pointer's offset from the knob centre into an angle and moves the knob one step in
    ''' the direction the angle changed. With Y pointing down, Atan2 plus 270 gives 270 to the right
    ''' of centre, 360 below, 90 to the left and 180 above; values over 360 wrap, so the result lies
    ''' between 1 and 360.
    ''' </summary>
    Private Shadows Sub MouseMove(ByVal X As Integer, ByVal Y As Integer)
        ' LastRadian starts at 0, below any computed angle, so the first drag step always counts
        ' as an increase; an unchanged angle turns nothing.
        Static LastRadian As Integer

        ' Int rounds down, so -0.5 degrees becomes -1 before 270 is added.
        Dim Radian As Integer = Int(Math.Atan2(Y, X) * (180 / Math.PI)) + 270

        If Radian > 360 Then
            Radian -= 360
        End If

        If Radian > LastRadian Then
            MouseMoveHelper(True)
        ElseIf Radian < LastRadian Then
            MouseMoveHelper(False)
        End If

        LastRadian = Radian

    End Sub

    ''' <summary>
    ''' Applies +1 or -1 to the focused knob of whichever front panel exists; knob 3 changes through
    ''' Value, knobs 1 and 2 through Value1. When none of the three front panels exists, nothing
    ''' changes.
    ''' </summary>
    Private Sub MouseMoveHelper(ByVal Up As Boolean)
        Dim amount As Integer = IIf(Up, 1, -1)
        If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
            Select Case KnobFocuesd
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.Value1 += amount
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.Value1 += amount
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.Value += amount
            End Select
        ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
            Select Case KnobFocuesd
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob1.Value1 += amount
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob2.Value1 += amount
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob3.Value += amount
            End Select
        ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
            Select Case KnobFocuesd
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.Value1 += amount
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.Value1 += amount
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.Value += amount
            End Select
        End If
    End Sub

    ''' <summary>
    ''' DisplayPanel shows the display while the main form is minimized; its coordinates are divided
    ''' by the panel scale and matched against softkey rectangles, which in that state are left
    ''' without the panel offset.
    ''' </summary>
    Private Sub Display_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DisplayPanel.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim h1 As ControlInfo = HotspotSoftkeysAtPoint(e.Location)
            If h1 IsNot Nothing Then
                Select Case h1.Name & ",mousedown"
                    Case "SoftKey1,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey1")
                    Case "SoftKey2,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey2")
                    Case "SoftKey3,mousedown"
                        VirtualScanner1.Display1.Display_MouseDown1("SoftKey3")
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' A release on the display overlay ends a softkey press, and a right release opens the context
    ''' menu.
    ''' </summary>
    Private Sub Display_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DisplayPanel.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim h1 As ControlInfo = HotspotSoftkeysAtPoint(e.Location)
            If h1 IsNot Nothing Then
                VirtualScanner1.Display1.Display_MouseUp1()
            End If
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Handles a right release on FrequencyPanel by opening the context menu.
    ''' </summary>
    Private Sub MarkerPanel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FrequencyPanel.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Handles a right release on MarkerPanel by opening the context menu.
    ''' </summary>
    Private Sub FrequencyPanel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MarkerPanel.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Normal Display closes this window; Me_FormClosed then resets the main form's view state.
    ''' </summary>
    Private Sub NormalDisplayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NormalDisplayToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the current location for Reset Size, then fills the primary screen's working area,
    ''' ignoring Ratio; Me_Resize stores the new size.
    ''' </summary>
    Private Sub FullScreenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click
        Location1 = Me.Location
        Me.Location = New Drawing.Point(0, 0)
        Me.Size = New Drawing.Size(My.Computer.Screen.WorkingArea.Width, My.Computer.Screen.WorkingArea.Height)
    End Sub

    Private Sub ResetSizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResetSizeToolStripMenuItem.Click
        ' When Location1 is (0,0), whether never set or really at the origin, the form stays where
        ' it is and only its size resets.
        If Location1 <> New System.Drawing.Point(0, 0) Then
            Me.Location = Location1
        End If
        Me.Size = DefaultPanelSize
    End Sub

    ''' <summary>
    ''' Places DisplayPanel and FrequencyPanel over the displays in the current panel image.
    ''' MarkerPanel, which holds black with coloured corner squares drawn by TimerEvent, is rendered
    ''' to a bitmap, GetPoints finds the squares, and the rectangle between them becomes each
    ''' overlay's location and size. For example, blue at (20,30), green at x 200 and cyan at y 90
    ''' give DisplayPanel at (20,30), 180 by 60.
    ''' </summary>
    Private Sub SetDisplayLocationSize()
        ' Placement matters only while the overlays are shown, and a zero-sized MarkerPanel cannot
        ' be rendered into a bitmap, so both cases return early.
        If Not MainFormMinimized Then Exit Sub
        If MarkerPanel.Width = 0 OrElse MarkerPanel.Height = 0 Then Exit Sub

        Dim displayStartingPointX As Integer
        Dim displayEndingPointX As Integer
        Dim displayStartingPointY As Integer
        Dim displayEndingPointY As Integer
        Dim frequencyStartingPointX As Integer
        Dim frequencyEndingPointX As Integer
        Dim frequencyStartingPointY As Integer
        Dim frequencyEndingPointY As Integer

        Using bmp As Bitmap = New Bitmap(MarkerPanel.Width, MarkerPanel.Height)
            MarkerPanel.DrawToBitmap(bmp, MarkerPanel.ClientRectangle)
            GetPoints(bmp, FrequencyPanel.Visible, displayStartingPointX, displayEndingPointX, displayStartingPointY, displayEndingPointY, _
                frequencyStartingPointX, frequencyEndingPointX, frequencyStartingPointY, frequencyEndingPointY)
        End Using

        ' Every value must be found, that is non-zero, and each end must lie past its start;
        ' otherwise the overlay keeps its previous place.
        If displayStartingPointX > 0 AndAlso displayEndingPointX > 0 AndAlso displayEndingPointX - displayStartingPointX > 0 AndAlso _
            displayStartingPointY > 0 AndAlso displayEndingPointY > 0 AndAlso displayEndingPointY - displayStartingPointY > 0 Then
            DisplayPanel.Location = New Point(displayStartingPointX, displayStartingPointY)
            DisplayPanel.Size = New Size(displayEndingPointX - displayStartingPointX, displayEndingPointY - displayStartingPointY)
        End If
        If FrequencyPanel.Visible Then
            ' The frequency overlay moves when both X markers were found and the end lies to the
            ' right of the start.
            If frequencyStartingPointX > 0 AndAlso frequencyEndingPointX > 0 AndAlso frequencyEndingPointX - frequencyStartingPointX > 0 Then
                FrequencyPanel.Location = New Point(frequencyStartingPointX, frequencyStartingPointY)
                FrequencyPanel.Size = New Size(frequencyEndingPointX - frequencyStartingPointX, frequencyEndingPointY - frequencyStartingPointY)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans a 24-bit copy of the image row by row for six marker colours and returns, through the
    ''' ByRef arguments, the first column or row where each one appears. The locked bytes of each
    ''' pixel are in blue, green, red order, so R receives blue and B receives red: the blue square
    ''' at the display's top-left gives B = 0, G = 0, R = 255. Green marks display end X, cyan
    ''' display end Y, red frequency start, magenta frequency end X and yellow frequency end Y.
    ''' </summary>
    Private Sub GetPoints(ByVal image As Bitmap, ByVal GetFrequenctPoints As Boolean, ByRef displayStartingPointX As Integer, ByRef displayEndingPointX As Integer, _
                            ByRef displayStartingPointY As Integer, ByRef displayEndingPointY As Integer, ByRef frequencyStartingPointX As Integer, _
                            ByRef frequencyEndingPointX As Integer, ByRef frequencyStartingPointY As Integer, ByRef frequencyEndingPointY As Integer)

        Dim pixel_loc As Integer
        Dim R As Byte, G As Byte, B As Byte

        Dim bmp_data As System.Drawing.Imaging.BitmapData = image.LockBits(New Rectangle(0, 0, image.Width, image.Height), _
            ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
        ' The whole locked buffer is copied into a managed array so the bitmap can be unlocked
        ' before the scan.
        Dim size As Integer = bmp_data.Stride * bmp_data.Height
        Dim bytes(size) As Byte
        Marshal.Copy(bmp_data.Scan0, bytes, 0, size)
        image.UnlockBits(bmp_data)

        ' Zero means not found; a position is recorded only while its slot is still zero, so a
        ' marker in column 0 or row 0 is never recorded and counts as missing.
        displayStartingPointX = 0
        displayEndingPointX = 0
        displayStartingPointY = 0
        displayEndingPointY = 0
        frequencyStartingPointX = 0
        frequencyEndingPointX = 0
        frequencyStartingPointY = 0
        frequencyEndingPointY = 0

        For y As Integer = 0 To image.Height - 1
            ' Each row starts at a multiple of Stride, because a row can be padded beyond Width
            ' times 3 bytes.
            pixel_loc = bmp_data.Stride * y
            For x As Integer = 0 To image.Width - 1
                R = bytes(pixel_loc)
                G = bytes(pixel_loc + 1)
                B = bytes(pixel_loc + 2)
                pixel_loc += 3
                ' Only exact colour values match; a blended edge pixel is skipped.
                If (B = 0 AndAlso G = 0 AndAlso R = 255) Then
                    If displayStartingPointX = 0 Then
                        displayStartingPointX = x
                        displayStartingPointY = y
                    End If
                End If
                If (B = 0 AndAlso G = 255 AndAlso R = 0) Then
                    If displayEndingPointX = 0 Then
                        displayEndingPointX = x
                    End If
                End If
                If (B = 0 AndAlso G = 255 AndAlso R = 255) Then
                    If displayEndingPointY = 0 Then
                        displayEndingPointY = y
                        ' When frequency points are not wanted, the first display end-Y hit ends
                        ' the scan at once.
                        If Not GetFrequenctPoints Then Exit Sub
                    End If
                End If

                If (B = 255 AndAlso G = 0 AndAlso R = 0) Then
                    If frequencyStartingPointX = 0 Then
                        frequencyStartingPointX = x
                        frequencyStartingPointY = y
                    End If
                End If
                If (B = 255 AndAlso G = 0 AndAlso R = 255) Then
                    If frequencyEndingPointX = 0 Then
                        frequencyEndingPointX = x
                    End If
                End If
                If (B = 255 AndAlso G = 255 AndAlso R = 0) Then
                    If frequencyEndingPointY = 0 Then
                        frequencyEndingPointY = y
                    End If
                End If
            Next
            ' After each row the scan stops once every wanted value is non-zero; if a marker never
            ' appears, the whole image is scanned and the missing values stay zero.
            If Not GetFrequenctPoints Then
                If displayStartingPointX > 0 AndAlso displayEndingPointX > 0 AndAlso displayStartingPointY > 0 AndAlso displayEndingPointY > 0 Then
                    Exit Sub
                End If
            Else
                If displayStartingPointX > 0 AndAlso displayEndingPointX > 0 AndAlso displayStartingPointY > 0 AndAlso displayEndingPointY > 0 AndAlso _
                    frequencyStartingPointX > 0 AndAlso frequencyEndingPointX > 0 AndAlso frequencyStartingPointY > 0 AndAlso frequencyEndingPointY > 0 Then
                    Exit Sub
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Changes the width by Scale1 and derives the height from Ratio, so the proportions stay
    ''' fixed. For example, 741 by 223 with Ratio about 3.32 grows to 815 wide, and 815 / 3.32 gives
    ''' a height of 245; shrinking divides by 1.1 instead.
    ''' </summary>
    Private Sub CommonSetSizes(ByVal FowardDirection As Boolean)
        If FowardDirection = False Then
            Me.Width /= Scale1
        Else
            Me.Width *= Scale1
        End If
        Me.Height = (Me.Width / Ratio)
    End Sub

    ''' <summary>
    ''' Runs every 100 ms on the form's thread. It first reloads the virtual scanner if the radio
    ''' type or vertical mode changed since the last tick, then refreshes the panel image and scale
    ''' factors, and while the main form is minimized it rebuilds the marker image and display
    ''' overlays. All errors are swallowed, so a failed tick just waits for the next one.
    ''' </summary>
    Private Sub TimerEvent(ByVal source As Object, _
                ByVal e As System.Timers.ElapsedEventArgs)
        ' These statics hold the values seen on the previous tick; they start at the current
        ' values, so the first tick never triggers a reload. StartingScannerClass is passed to
        ' ReloadVirtualScanner1 and so carries the class from before the change.
        Static StartingRadioType As String = _RadioType.ToString()
        Static StartingVerticalMode As Boolean = VerticalMode
        Static StartingScannerClass As Integer
        If _RadioType.ToString() <> StartingRadioType OrElse VerticalMode <> StartingVerticalMode Then
            fMain.ReloadVirtualScanner1(StartingScannerClass)
            Exit Sub
        Else
            StartingRadioType = _RadioType.ToString()
            StartingVerticalMode = VerticalMode
            StartingScannerClass = ScannerClass
        End If

        Try
            If ProgramClosing Then Exit Sub
            If FormIsClosing Then Exit Sub
            ' GetFrontPanel returns a new bitmap that the form owns, so the previous image is
            ' disposed before the new one is assigned.
            Dim bmp As Bitmap = GetFrontPanel()
            If bmp Is Nothing Then Exit Sub
            If DirectCast(PanelPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                DirectCast(PanelPanel, MyBufferedGraphicsControl).Image.Dispose()
            End If
            DirectCast(PanelPanel, MyBufferedGraphicsControl).Image = bmp
            If DirectCast(PanelPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                ' The scale factors relate the displayed panel to the image; for example, a panel
                ' 1482 wide showing a 741-wide image gives MapScaleX 2, so a mouse x of 400 maps
                ' to image x 200.
                MapScaleX = DirectCast(PanelPanel, MyBufferedGraphicsControl).Width _
                    / DirectCast(PanelPanel, MyBufferedGraphicsControl).Image.Width
                MapScaleY = DirectCast(PanelPanel, MyBufferedGraphicsControl).Height _
                    / DirectCast(PanelPanel, MyBufferedGraphicsControl).Image.Height
            End If

            ' While the main form is minimized, a black bitmap the size of the panel image gets
            ' 3-by-3 squares at the corners of Display1 and, where present, FrequencyDisplay1, in
            ' image coordinates; GetPoints later finds them in MarkerPanel to place the overlays.
            If MainFormMinimized Then
                Using bmp1 As New Bitmap(bmp.Width, bmp.Height)
                    Using g As Graphics = Graphics.FromImage(bmp1)
                        Using brush1 As New SolidBrush(Color.FromArgb(0, 0, 0))
                            g.FillRectangle(brush1, 0, 0, bmp1.Width, bmp1.Height)
                            Select Case ScannerClass
                                ' In each class, the blue, green and cyan squares mark the
                                ' display's top-left, top-right and bottom-left corners, and red,
                                ' magenta and yellow mark the frequency display's corners in the
                                ' same order; in class 1 the frequency squares sit at fixed
                                ' points, and BC780XLT uses a left edge of 12 where other types
                                ' use 23.
                                Case 1
                                    Select Case _RadioType
                                        Case RadioType.BC780XLT
                                            brush1.Color = Color.FromArgb(0, 0, 255)
                                            g.FillRectangle(brush1, 12, 15, 3, 3)
                                            brush1.Color = Color.FromArgb(0, 255, 0)
                                            g.FillRectangle(brush1, 12 + VirtualScanner1.Display1.Width, 15, 3, 3)
                                            brush1.Color = Color.FromArgb(0, 255, 255)
                                            g.FillRectangle(brush1, 12, 15 + VirtualScanner1.Display1.Height, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 0, 0)
                                            g.FillRectangle(brush1, 12, 159, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 0, 255)
                                            g.FillRectangle(brush1, 128, 159, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 255, 0)
                                            g.FillRectangle(brush1, 12, 177, 3, 3)
                                        Case Else
                                            brush1.Color = Color.FromArgb(0, 0, 255)
                                            g.FillRectangle(brush1, 23, 15, 3, 3)
                                            brush1.Color = Color.FromArgb(0, 255, 0)
                                            g.FillRectangle(brush1, 23 + VirtualScanner1.Display1.Width, 15, 3, 3)
                                            brush1.Color = Color.FromArgb(0, 255, 255)
                                            g.FillRectangle(brush1, 23, 15 + VirtualScanner1.Display1.Height, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 0, 0)
                                            g.FillRectangle(brush1, 23, 159, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 0, 255)
                                            g.FillRectangle(brush1, 139, 159, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 255, 0)
                                            g.FillRectangle(brush1, 23, 177, 3, 3)
                                    End Select
                                Case 2, 5
                                    brush1.Color = Color.FromArgb(0, 0, 255)
                                    g.FillRectangle(brush1, 96, 32, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 0)
                                    g.FillRectangle(brush1, 96 + VirtualScanner1.Display1.Width, 32, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 255)
                                    g.FillRectangle(brush1, 96, 32 + VirtualScanner1.Display1.Height, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 0, 0)
                                    g.FillRectangle(brush1, 96 + 1, 153, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 0, 255)
                                    g.FillRectangle(brush1, 96 + 1 + VirtualScanner1.FrequencyDisplay1.Width, 153, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 255, 0)
                                    g.FillRectangle(brush1, 96 + 1, 153 + VirtualScanner1.FrequencyDisplay1.Height, 3, 3)
                                Case 3
                                    brush1.Color = Color.FromArgb(0, 0, 255)
                                    g.FillRectangle(brush1, 9, 9, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 0)
                                    g.FillRectangle(brush1, 9 + VirtualScanner1.Display1.Width, 9, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 255)
                                    g.FillRectangle(brush1, 9, 9 + VirtualScanner1.Display1.Height, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 0, 0)
                                    g.FillRectangle(brush1, 62, 123, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 0, 255)
                                    g.FillRectangle(brush1, 62 + VirtualScanner1.FrequencyDisplay1.Width, 123, 3, 3)
                                    brush1.Color = Color.FromArgb(255, 255, 0)
                                    g.FillRectangle(brush1, 62, 123 + VirtualScanner1.FrequencyDisplay1.Height, 3, 3)
                                Case 4
                                    brush1.Color = Color.FromArgb(0, 0, 255)
                                    g.FillRectangle(brush1, 9, 9, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 0)
                                    g.FillRectangle(brush1, 9 + VirtualScanner1.Display1.Width, 9, 3, 3)
                                    brush1.Color = Color.FromArgb(0, 255, 255)
                                    g.FillRectangle(brush1, 9, 9 + VirtualScanner1.Display1.Height, 3, 3)
                                    ' In class 4 only these three radio types get frequency
                                    ' markers; for the others SetDisplayLocationSize finds no
                                    ' frequency squares and leaves FrequencyPanel where it is.
                                    Select Case _RadioType
                                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                                            brush1.Color = Color.FromArgb(255, 0, 0)
                                            g.FillRectangle(brush1, 306, 254, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 0, 255)
                                            g.FillRectangle(brush1, 306 + VirtualScanner1.FrequencyDisplay1.Width, 254, 3, 3)
                                            brush1.Color = Color.FromArgb(255, 255, 0)
                                            g.FillRectangle(brush1, 306, 254 + VirtualScanner1.FrequencyDisplay1.Height, 3, 3)
                                    End Select
                            End Select
                        End Using
                    End Using
                    If DirectCast(MarkerPanel, PictureBox).Image IsNot Nothing Then
                        DirectCast(MarkerPanel, PictureBox).Image.Dispose()
                    End If
                    ' MarkerPanel receives a clone because bmp1 is disposed when its Using block
                    ' ends.
                    DirectCast(MarkerPanel, PictureBox).Image = DirectCast(bmp1.Clone, Bitmap)
                End Using
                If DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                    DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image.Dispose()
                End If
                ' The overlays take fresh captures of Display1 and, when visible,
                ' FrequencyDisplay1; a failed capture returns Nothing and leaves the overlay
                ' without an image.
                DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image = GetDisplay()
                If FrequencyPanel.Visible Then
                    If DirectCast(FrequencyPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                        DirectCast(FrequencyPanel, MyBufferedGraphicsControl).Image.Dispose()
                    End If
                    DirectCast(FrequencyPanel, MyBufferedGraphicsControl).Image = GetFrequencyDisplay()
                End If
            End If

            ' Placement runs in the same tick that has just written MarkerPanel, since
            ' SetDisplayLocationSize reads that image; clearing the flag makes it run once per
            ' switch to minimized.
            If ProcessSetDisplayLocationSize Then
                SetDisplayLocationSize()
                ProcessSetDisplayLocationSize = False
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the right-click menu: three blue help labels, a separator, then the designer's Full
    ''' Screen, Reset Size and Normal Display items. Clearing first keeps repeated calls from
    ''' duplicating entries.
    ''' </summary>
    Private Sub SetContextMenuStrip()
        ContextMenuStrip1.Items.Clear()
        Dim label1 As New System.Windows.Forms.ToolStripLabel("Resize - Drag an edge with the mouse, or use the mouse scroll wheel, or Ctrl + Add(+) keys, or Ctrl + Subtract(-) keys")
        label1.ForeColor = System.Drawing.Color.Blue
        ContextMenuStrip1.Items.Add(label1)
        Dim label2 As New System.Windows.Forms.ToolStripLabel("Rotate Knobs - Click a knob then rotate using the keyboard arrow keys")
        label2.ForeColor = System.Drawing.Color.Blue
        ContextMenuStrip1.Items.Add(label2)
        Dim label3 As New System.Windows.Forms.ToolStripLabel("Exit This Menu - Esc key")
        label3.ForeColor = System.Drawing.Color.Blue
        ContextMenuStrip1.Items.Add(label3)
        ContextMenuStrip1.Items.Add(New DMToolStripSeparator)
        ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullScreenToolStripMenuItem, Me.ResetSizeToolStripMenuItem, Me.ToolStripSeparator1, Me.NormalDisplayToolStripMenuItem})
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Builds the hotspot lists for the current radio type in image coordinates, the same space as
    ''' the captured bitmap, by copying each control's Bounds and shifting it by the offset at which
    ''' the control's container appears in the capture. It also sets FactorY for display forwarding.
    ''' A radio type not listed leaves all lists empty and FactorY unchanged.
    ''' </summary>
    Private Sub CreatePanelHotSpots()
        Hotspots.Clear()
        HotspotsKnob.Clear()
        HotspotsSoftkeys.Clear()
        HotspotsDisplay.Clear()
        Select Case _RadioType
            Case RadioType.BC780XLT
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.Keypad_A1 IsNot Nothing Then
                        With VirtualScanner1.Keypad_A1
                            Hotspots.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton21.Name, .ScannerButton21.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton22.Name, .ScannerButton22.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton23.Name, .ScannerButton23.Bounds))
                        End With
                        For i As Integer = 0 To Hotspots.Count - 1
                            If Not VerticalMode Then
                                ' Button bounds are relative to Keypad_A1, so they are shifted by
                                ' the keypad's offset within the panel image: (374,15) in
                                ' horizontal mode and (132,185) in vertical mode.
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 374, Hotspots(i).Bounds.Y + 15), Hotspots(i).Bounds.Size)
                            Else
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 132, Hotspots(i).Bounds.Y + 185), Hotspots(i).Bounds.Size) '132, 185
                            End If
                        Next

                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            If Not VerticalMode Then
                                ' The display rectangle takes Display1's size at a fixed position
                                ' for each orientation.
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(13, 15, .Bounds.Width, .Bounds.Height)))
                            Else
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(84, 15, .Bounds.Width, .Bounds.Height)))
                            End If
                        End With

                    End If
                End If
                FactorY = -15
            Case RadioType.BC785D, RadioType.BC796D
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.Keypad_A1 IsNot Nothing Then
                        With VirtualScanner1.Keypad_A1

                            Hotspots.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton21.Name, .ScannerButton21.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton22.Name, .ScannerButton22.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton23.Name, .ScannerButton23.Bounds))
                        End With
                        For i As Integer = 0 To Hotspots.Count - 1
                            If Not VerticalMode Then
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 351, Hotspots(i).Bounds.Y + 15), Hotspots(i).Bounds.Size)
                            Else
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 132, Hotspots(i).Bounds.Y + 165), Hotspots(i).Bounds.Size) '132, 165
                            End If
                        Next
                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            If Not VerticalMode Then
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(23, 15, .Bounds.Width, .Bounds.Height)))
                            Else
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(108, 15, .Bounds.Width, .Bounds.Height)))
                            End If
                        End With

                    End If
                End If
                FactorY = -10
            Case RadioType.BC250D, RadioType.BC296D
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.Keypad_A1 IsNot Nothing Then
                        With VirtualScanner1.Keypad_A1
                            ' For these two radio types the first four and last four keypad
                            ' buttons go into HotspotsKnob, so they are tested after the others
                            ' and ShowHotSpots outlines them as ellipses; both lists get the same
                            ' shift.
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton21.Name, .ScannerButton21.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton22.Name, .ScannerButton22.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerButton23.Name, .ScannerButton23.Bounds))

                        End With
                        Dim i As Integer
                        For i = 0 To Hotspots.Count - 1
                            If Not VerticalMode Then
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 351, Hotspots(i).Bounds.Y + 15), Hotspots(i).Bounds.Size)
                            Else
                                Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X + 132, Hotspots(i).Bounds.Y + 165), Hotspots(i).Bounds.Size) '132, 165
                            End If
                        Next
                        For i = 0 To HotspotsKnob.Count - 1
                            If Not VerticalMode Then
                                HotspotsKnob(i).Bounds = New Rectangle(New Point(HotspotsKnob(i).Bounds.X + 351, HotspotsKnob(i).Bounds.Y + 15), HotspotsKnob(i).Bounds.Size)
                            Else
                                HotspotsKnob(i).Bounds = New Rectangle(New Point(HotspotsKnob(i).Bounds.X + 132, HotspotsKnob(i).Bounds.Y + 165), HotspotsKnob(i).Bounds.Size) '132, 165
                            End If
                        Next
                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            If Not VerticalMode Then
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(23, 15, .Bounds.Width, .Bounds.Height)))
                            Else
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(108, 15, .Bounds.Width, .Bounds.Height)))
                            End If
                        End With

                    End If
                End If
                FactorY = -8
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, _
                RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, _
                RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                        With VirtualScanner1.FrontPanel_DMA1
                            Hotspots.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            ' Buttons 18 and 19 get rectangles only in vertical mode; the curved
                            ' paths, which set MouseDown18 and MouseDown19, are built in both
                            ' orientations but are tried only when no rectangle matched.
                            If VerticalMode Then
                                Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                                Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            End If
                            Select Case _RadioType
                                Case RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBC125XLT, RadioType.UBC126AT
                                    Hotspots.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            End Select
                            ' DMA hotspots are not shifted, because the capture starts at
                            ' FrontPanel_DMA1's own origin.
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob1.Name, .ScannerKnob1.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob2.Name, .ScannerKnob2.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob3.Name, .ScannerKnob3.Bounds))
                        End With
                        ' The curved hotspots are rebuilt on each call, disposing the previous
                        ' paths.
                        CreatePanelHotSpotsButtons()
                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            If Not VerticalMode Then
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(96, 32, .Bounds.Width, .Bounds.Height)))
                            Else
                                HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(13, 13, .Bounds.Width, .Bounds.Height)))
                            End If
                        End With

                    End If
                End If
                FactorY = -32
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                        With VirtualScanner1.FrontPanel_HP1
                            Hotspots.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton21.Name, .ScannerButton21.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob1.Name, .ScannerKnob1.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob2.Name, .ScannerKnob2.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob3.Name, .ScannerKnob3.Bounds))
                        End With
                        Dim i As Integer
                        For i = 0 To Hotspots.Count - 1
                            ' The HP and SDS captures are copied 7 pixels up and to the left, so
                            ' every hotspot moves by -7 to stay aligned with the image.
                            Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X - 7, Hotspots(i).Bounds.Y - 7), Hotspots(i).Bounds.Size)
                        Next
                        For i = 0 To HotspotsKnob.Count - 1
                            HotspotsKnob(i).Bounds = New Rectangle(New Point(HotspotsKnob(i).Bounds.X - 7, HotspotsKnob(i).Bounds.Y - 7), HotspotsKnob(i).Bounds.Size)
                        Next
                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(9, 9, .Bounds.Width, .Bounds.Height)))
                        End With
                    End If
                End If
                FactorY = -9
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                If VirtualScanner1 IsNot Nothing Then
                    If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                        With VirtualScanner1.FrontPanel_SDS1
                            Hotspots.Add(New ControlInfo(.ScannerButton1.Name, .ScannerButton1.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton2.Name, .ScannerButton2.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton3.Name, .ScannerButton3.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton4.Name, .ScannerButton4.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton5.Name, .ScannerButton5.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton6.Name, .ScannerButton6.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton7.Name, .ScannerButton7.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton8.Name, .ScannerButton8.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton9.Name, .ScannerButton9.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton10.Name, .ScannerButton10.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton11.Name, .ScannerButton11.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton12.Name, .ScannerButton12.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton13.Name, .ScannerButton13.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton14.Name, .ScannerButton14.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton15.Name, .ScannerButton15.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton16.Name, .ScannerButton16.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton17.Name, .ScannerButton17.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton18.Name, .ScannerButton18.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton19.Name, .ScannerButton19.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton20.Name, .ScannerButton20.Bounds))
                            Hotspots.Add(New ControlInfo(.ScannerButton21.Name, .ScannerButton21.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob1.Name, .ScannerKnob1.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob2.Name, .ScannerKnob2.Bounds))
                            HotspotsKnob.Add(New ControlInfo(.ScannerKnob3.Name, .ScannerKnob3.Bounds))
                        End With
                        Dim i As Integer
                        For i = 0 To Hotspots.Count - 1
                            Hotspots(i).Bounds = New Rectangle(New Point(Hotspots(i).Bounds.X - 7, Hotspots(i).Bounds.Y - 7), Hotspots(i).Bounds.Size)
                        Next
                        For i = 0 To HotspotsKnob.Count - 1
                            HotspotsKnob(i).Bounds = New Rectangle(New Point(HotspotsKnob(i).Bounds.X - 7, HotspotsKnob(i).Bounds.Y - 7), HotspotsKnob(i).Bounds.Size)
                        Next
                    End If
                    If VirtualScanner1.Display1 IsNot Nothing Then
                        With VirtualScanner1.Display1
                            HotspotsDisplay.Add(New ControlInfo(.Name, New Rectangle(9, 9, .Bounds.Width, .Bounds.Height)))
                        End With
                    End If
                End If
                ' SDS radio types add three softkey areas taken from Display1's softkey
                ' rectangles, which are relative to Display1.
                Select Case _RadioType
                    Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                        If VirtualScanner1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                            With VirtualScanner1.Display1
                                HotspotsSoftkeys.Add(New ControlInfo("SoftKey1", New Rectangle(._softkeyrect_1.X, ._softkeyrect_1.Y, ._softkeyrect_1.Width, ._softkeyrect_1.Height)))
                                HotspotsSoftkeys.Add(New ControlInfo("SoftKey2", New Rectangle(._softkeyrect_2.X, ._softkeyrect_2.Y, ._softkeyrect_2.Width, ._softkeyrect_2.Height)))
                                HotspotsSoftkeys.Add(New ControlInfo("SoftKey3", New Rectangle(._softkeyrect_3.X, ._softkeyrect_3.Y, ._softkeyrect_3.Width, ._softkeyrect_3.Height)))
                            End With
                            ' While the main form is visible, softkeys are tested on PanelPanel,
                            ' so they move by the display's (9,9) offset in the panel image and
                            ' grow 2 pixels taller; while minimized they are tested on
                            ' DisplayPanel in Display1's own coordinates and stay unshifted.
                            If Not _MainFormMinimized Then
                                For k As Integer = 0 To HotspotsSoftkeys.Count - 1
                                    HotspotsSoftkeys(k).Bounds = New Rectangle(New Point(HotspotsSoftkeys(k).Bounds.X + 9, HotspotsSoftkeys(k).Bounds.Y + 9), _
                                        New Size(HotspotsSoftkeys(k).Bounds.Size.Width, HotspotsSoftkeys(k).Bounds.Height + 2))
                                Next
                            End If
                        End If
                End Select
                FactorY = -9
        End Select
    End Sub

    ''' <summary>
    ''' Builds two closed ring segments in image coordinates, each between an outer arc of radius 91
    ''' and an inner arc of radius 56 around about (637,91). GDI+ angles run clockwise from the
    ''' positive x axis, so gpButton1 spans from 270, straight up, to about 354, the upper right,
    ''' and gpButton2 from 6 to 90, the lower right. The old paths are disposed first so repeated
    ''' calls do not leak them.
    ''' </summary>
    Private Sub CreatePanelHotSpotsButtons()
        If gpButton1 IsNot Nothing Then gpButton1.Dispose()
        If gpButton2 IsNot Nothing Then gpButton2.Dispose()
        gpButton1 = New System.Drawing.Drawing2D.GraphicsPath
        gpButton2 = New System.Drawing.Drawing2D.GraphicsPath
        gpButton1.AddLine(637, 34, 637, 0)
        gpButton1.AddArc(546, 0, 182, 182, 270, 84)
        gpButton1.AddLine(727, 82, 692, 82)
        gpButton1.AddArc(581, 34, 112, 112, 270, 80)
        gpButton1.CloseFigure()

        gpButton2.AddLine(692, 100, 728, 100)
        gpButton2.AddArc(546, 0, 182, 182, 6, 84)
        gpButton2.AddLine(637, 182, 637, 147)
        gpButton2.AddArc(581, 35, 112, 112, 9, 80)
        gpButton2.CloseFigure()
    End Sub

    ''' <summary>
    ''' Outlines every hotspot on the current images so they can be checked against the capture: red
    ''' rectangles for buttons, red ellipses for knob areas, the two curved paths, yellow display
    ''' rectangles, and the softkeys on PanelPanel or, when minimized, on DisplayPanel. It draws
    ''' into the existing bitmaps, and the next timer tick replaces them.
    ''' </summary>
    Private Sub ShowHotSpots()
        Using bpen As New Pen(Color.Red)
            If DirectCast(PanelPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                Map = DirectCast(DirectCast(PanelPanel, MyBufferedGraphicsControl).Image, Bitmap)
                Using g As Graphics = Graphics.FromImage(Map)
                    For Each hotspot As ControlInfo In Hotspots
                        g.DrawRectangle(bpen, hotspot.Bounds.X, _
                            hotspot.Bounds.Y, hotspot.Bounds.Width, _
                            hotspot.Bounds.Height)
                    Next
                    For Each hotspot As ControlInfo In HotspotsKnob
                        g.DrawEllipse(bpen, hotspot.Bounds.X, _
                            hotspot.Bounds.Y, hotspot.Bounds.Width, _
                            hotspot.Bounds.Height)
                    Next
                    If gpButton1 IsNot Nothing Then
                        g.DrawPath(bpen, gpButton1)
                    End If
                    If gpButton2 IsNot Nothing Then
                        g.DrawPath(bpen, gpButton2)
                    End If
                    For Each hotspot As ControlInfo In HotspotsDisplay
                        g.DrawRectangle(Pens.Yellow, hotspot.Bounds.X, _
                            hotspot.Bounds.Y, hotspot.Bounds.Width, _
                            hotspot.Bounds.Height)
                    Next
                    If Not MainFormMinimized Then
                        For Each hotspot As ControlInfo In HotspotsSoftkeys
                            g.DrawRectangle(bpen, hotspot.Bounds.X, _
                                    hotspot.Bounds.Y, hotspot.Bounds.Width, _
                                    hotspot.Bounds.Height)
                        Next
                    End If

                End Using
                DirectCast(PanelPanel, MyBufferedGraphicsControl).Image = Map
            End If
            If MainFormMinimized Then
                If DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image IsNot Nothing Then
                    Map = DirectCast(DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image, Bitmap)
                    Using g As Graphics = Graphics.FromImage(Map)
                        For Each hotspot As ControlInfo In HotspotsSoftkeys
                            g.DrawRectangle(bpen, hotspot.Bounds.X, _
                                    hotspot.Bounds.Y, hotspot.Bounds.Width, _
                                    hotspot.Bounds.Height)
                        Next
                    End Using
                    DirectCast(DisplayPanel, MyBufferedGraphicsControl).Image = Map
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Maps a PanelPanel point to image coordinates by dividing by the scale factors, then returns
    ''' the first button hotspot that contains it, else the first knob hotspot, else Nothing. A zero
    ''' scale, as before the first tick, returns Nothing at once.
    ''' </summary>
    Private Function HotspotAtPoint(ByVal mouse_location As Point) As ControlInfo
        If MapScaleX = Nothing OrElse MapScaleY = Nothing Then
            Return Nothing
        End If
        ' The division gives a Single, which is rounded to the nearest integer for the Point.
        mouse_location = New Point(mouse_location.X / _
        MapScaleX, mouse_location.Y / MapScaleY)
        Dim i As Integer
        For i = 0 To Hotspots.Count - 1
            If Hotspots(i).Bounds.Contains(mouse_location) Then
                Return Hotspots(i)
            End If
        Next
        For i = 0 To HotspotsKnob.Count - 1
            If HotspotsKnob(i).Bounds.Contains(mouse_location) Then
                Return HotspotsKnob(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns only the scaled point; a zero scale returns Nothing, which is the point (0,0), so
    ''' callers that compare with Nothing also treat a real (0,0) as no point.
    ''' </summary>
    Private Function HotspotAtPoint1(ByVal mouse_location As Point) As Point
        If MapScaleX = Nothing OrElse MapScaleY = Nothing Then
            Return Nothing
        End If
        Return New Point(mouse_location.X / _
        MapScaleX, mouse_location.Y / MapScaleY)
    End Function

    ''' <summary>
    ''' Uses the same scaling as HotspotAtPoint but against the softkey list, which is empty for
    ''' non-SDS types, so those get Nothing.
    ''' </summary>
    Private Function HotspotSoftkeysAtPoint(ByVal mouse_location As Point) As ControlInfo
        If MapScaleX = Nothing OrElse MapScaleY = Nothing Then
            Return Nothing
        End If
        mouse_location = New Point(mouse_location.X / _
        MapScaleX, mouse_location.Y / MapScaleY)
        For i As Integer = 0 To HotspotsSoftkeys.Count - 1
            If HotspotsSoftkeys(i).Bounds.Contains(mouse_location) Then
                Return HotspotsSoftkeys(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same scaling against the display rectangle; it decides whether a click,
    ''' double-click or move goes to Display1.
    ''' </summary>
    Private Function HotspotDisplayAtPoint(ByVal mouse_location As Point) As ControlInfo
        If MapScaleX = Nothing OrElse MapScaleY = Nothing Then
            Return Nothing
        End If
        mouse_location = New Point(mouse_location.X / _
        MapScaleX, mouse_location.Y / MapScaleY)
        For i As Integer = 0 To HotspotsDisplay.Count - 1
            If HotspotsDisplay(i).Bounds.Contains(mouse_location) Then
                Return HotspotsDisplay(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the named knob of whichever front panel exists as pressed for 200 ms. It runs on a
    ''' worker thread so the sleep does not block the UI; a name other than the three knob names
    ''' does nothing.
    ''' </summary>
    Private Sub KnobPressThread(ByVal obj As Object)
        If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
            Select Case CStr(obj)
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.KnobPressed = False
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.KnobPressed = False
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.KnobPressed = False
            End Select
        ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
            Select Case CStr(obj)
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob1.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob1.KnobPressed = False
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob2.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob2.KnobPressed = False
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob3.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob3.KnobPressed = False
            End Select
        ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
            Select Case CStr(obj)
                Case "ScannerKnob1"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.KnobPressed = False
                Case "ScannerKnob2"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.KnobPressed = False
                Case "ScannerKnob3"
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.KnobPressed = True
                    Thread.Sleep(200)
                    VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.KnobPressed = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ctrl with either minus key shrinks and Ctrl with either plus key grows; arrow and Page keys
    ''' turn the focused knob by one, and Enter sends KnobHold for it. Every path still returns the
    ''' base result, so these keys are not swallowed here.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Adding Keys.Control equals combining the flags, since the key code and modifier bits do
        ' not overlap.
        If keyData = Keys.Subtract + Keys.Control OrElse keyData = Keys.OemMinus + Keys.Control Then
            CommonSetSizes(False)
        ElseIf keyData = Keys.Add + Keys.Control OrElse keyData = Keys.Oemplus + Keys.Control Then
            CommonSetSizes(True)
        Else
            ' Any other key leaves N at 0, so the focused knob's value is assigned back unchanged.
            Dim N As Integer
            Select Case keyData
                Case Keys.Right, _
                        Keys.Up, _
                        Keys.PageUp
                    N = 1
                Case Keys.Down, _
                        Keys.Left, _
                        Keys.PageDown
                    N = -1
                Case Keys.Enter
                    If Not String.IsNullOrEmpty(KnobFocuesd) Then
                        VirtualScanner1.KnobHold(KnobFocuesd)
                    End If
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select
            If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                Select Case KnobFocuesd
                    Case "ScannerKnob1"
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.Value1 += N
                    Case "ScannerKnob2"
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob2.Value1 += N
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.Value += N
                End Select
            ElseIf VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                Select Case KnobFocuesd
                    Case "ScannerKnob1"
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob1.Value1 += N
                    Case "ScannerKnob2"
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob2.Value1 += N
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob3.Value += N
                End Select
            ElseIf VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                Select Case KnobFocuesd
                    Case "ScannerKnob1"
                        VirtualScanner1.FrontPanel_SDS1.ScannerKnob1.Value1 += N
                    Case "ScannerKnob2"
                        VirtualScanner1.FrontPanel_SDS1.ScannerKnob2.Value1 += N
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.Value += N
                End Select
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Captures the current front panel control by copying its on-screen pixels with BitBlt,
    ''' cropped per class, and always returns a new bitmap that the caller owns. While the main form
    ''' is minimized, or if capture fails, it returns a copy of the last good capture; if there has
    ''' never been one, it returns a copy of the embedded Panel_&lt;radio type&gt;.bmp resource,
    ''' loaded once.
    ''' </summary>
    Private Function GetFrontPanel() As Bitmap
        Dim bmp1 As Bitmap = Nothing
        Try
            Select Case ScannerClass
                Case 1
                    If Not MainFormMinimized Then
                        Dim cntr As Control = VirtualScanner1.Panel1
                        ' A zero-sized panel is not captured, so the cached image is used instead.
                        If cntr.Width > 0 AndAlso cntr.Height > 0 Then
                            If Not VerticalMode Then
                                ' The horizontal image spans from the panel's left edge to 12
                                ' pixels past the keypad and leaves out the bottom 2 rows.
                                bmp1 = New Bitmap(VirtualScanner1.Keypad_A1.Right + 12, cntr.Height - 2)
                                Using g As Graphics = Graphics.FromImage(bmp1)
                                    Dim control_hDC As IntPtr = Native.GetDC(cntr.Handle)
                                    Dim dc As IntPtr = g.GetHdc()
                                    ' Both device contexts are released after the copy, and the
                                    ' graphics DC is released before the Using block disposes g.
                                    Native.BitBlt(dc, 0, 0, VirtualScanner1.Keypad_A1.Right + 12, cntr.Height, control_hDC, 0, 0, 13369376)
                                    Native.ReleaseDC(cntr.Handle, control_hDC)
                                    g.ReleaseHdc(dc)
                                End Using
                            Else
                                ' Vertical mode rearranges the horizontal panel: it captures from
                                ' 10 pixels left of the keypad to 10 pixels past
                                ' ScannerControl_A1's right edge.
                                Dim bmp2 As New Bitmap(VirtualScanner1.ScannerControl_A1.Right - VirtualScanner1.Keypad_A1.Left + 20, cntr.Height - 2)

                                Using g As Graphics = Graphics.FromImage(bmp2)
                                    Dim control_hDC As IntPtr = Native.GetDC(cntr.Handle)
                                    Dim dc As IntPtr = g.GetHdc()
                                    Native.BitBlt(dc, 0, 0, VirtualScanner1.ScannerControl_A1.Right - VirtualScanner1.Keypad_A1.Left + 20, cntr.Height, _
                                        control_hDC, VirtualScanner1.Keypad_A1.Left - 10, 0, 13369376)
                                    Native.ReleaseDC(cntr.Handle, control_hDC)
                                    g.ReleaseHdc(dc)
                                End Using

                                ' bmp3 and bmp4 are separate clones of the capture: bmp4 supplies
                                ' the background tile and bmp3 the strip that is moved.
                                Dim bmp3 As Bitmap = DirectCast(bmp2.Clone, Bitmap)
                                Dim bmp4 As Bitmap = DirectCast(bmp2.Clone, Bitmap)
                                ' Using on an existing variable disposes the value the variable
                                ' held on entry, the full clone; the 105-by-155 crop assigned
                                ' inside survives and serves as the tile below.
                                Using bmp4
                                    bmp4 = CropBitmap(bmp4, 0, 0, 105, 155)
                                End Using
                                Using bmp5 As Bitmap = DirectCast((bmp2).Clone, Bitmap)
                                    Using g As Graphics = Graphics.FromImage(bmp5)
                                        g.DrawImage(bmp5, 0, 0)

                                        ' The area from 3 pixels below the frequency display to
                                        ' the bottom is covered with 50-by-50 tiles cut from the
                                        ' top-left of the crop, painting over the keypad's old
                                        ' position.
                                        For wi As Integer = 0 To bmp5.Width Step 50
                                            For he As Integer = VirtualScanner1.FrequencyDisplay1.Bottom + 3 To bmp5.Height Step 50
                                                Dim de As New Rectangle(0, 0, 50, 50)
                                                Dim sr1 As New Rectangle(wi, he, 50, 50)
                                                g.DrawImage(bmp4, sr1, de, GraphicsUnit.Pixel)
                                            Next
                                        Next

                                    End Using

                                    bmp4.Dispose()
                                    bmp2.Dispose()
                                    ' bmp2 is replaced by a copy of the tiled image before bmp5 is
                                    ' disposed at the end of its Using block.
                                    bmp2 = DirectCast(bmp5.Clone, Bitmap)
                                End Using
                                Dim bmp3Source As Bitmap = bmp3
                                ' The strip below the frequency display, starting 5 pixels in and
                                ' as wide as the keypad plus 10, is cut out for redrawing.
                                bmp3 = CropBitmap(bmp3Source, 5, VirtualScanner1.FrequencyDisplay1.Bottom, VirtualScanner1.Keypad_A1.Width + 10, bmp3Source.Height)
                                bmp3Source.Dispose()
                                Dim sr2 As New Rectangle(0, 10, bmp2.Width, bmp2.Height)
                                ' The strip is centred on the tiled image and moved 10 pixels
                                ' right and down. For example, an image 400 wide and a strip 210
                                ' wide give an offset of 200 - 105 = 95, so the strip starts at x
                                ' 105; its top 10 rows are not copied, since the source region
                                ' starts at y 10.
                                Dim offset As Integer = CInt(bmp2.Width / 2) - CInt(bmp3.Width / 2)

                                Dim destRegion As New Rectangle(offset + 10, VirtualScanner1.FrequencyDisplay1.Bottom + 10, bmp2.Width, bmp2.Height)
                                ' CopyRegion draws into the clone it is given and returns that
                                ' same bitmap, which becomes the result.
                                bmp1 = CopyRegion(bmp3, sr2, DirectCast(bmp2.Clone, Bitmap), destRegion)
                                bmp3.Dispose()

                                bmp2.Dispose()

                            End If
                        End If
                    End If

                Case 2, 5
                    If Not MainFormMinimized Then

                        Dim cntr As Control = VirtualScanner1.FrontPanel_DMA1
                        ' DMA panels are copied from their origin, leaving out the last row and
                        ' column.
                        bmp1 = New Bitmap(cntr.Width - 1, cntr.Height - 1)
                        Using g As Graphics = Graphics.FromImage(bmp1)
                            Dim control_hDC As IntPtr = Native.GetDC(cntr.Handle)
                            Dim dc As IntPtr = g.GetHdc()
                            Native.BitBlt(dc, 0, 0, cntr.Width, cntr.Height, control_hDC, 0, 0, 13369376)
                            Native.ReleaseDC(cntr.Handle, control_hDC)
                            g.ReleaseHdc(dc)
                        End Using
                    End If

                Case 3
                    If Not MainFormMinimized Then
                        Dim cntr As Control = VirtualScanner1.FrontPanel_HP1
                        ' HP and SDS panels are copied 7 pixels up and to the left, dropping a
                        ' 7-pixel border; CreatePanelHotSpots shifts their hotspots by the same 7
                        ' pixels.
                        bmp1 = New Bitmap(cntr.Width - 14, cntr.Height - 15)
                        Using g As Graphics = Graphics.FromImage(bmp1)
                            Dim control_hDC As IntPtr = Native.GetDC(cntr.Handle)
                            Dim dc As IntPtr = g.GetHdc()
                            Native.BitBlt(dc, -7, -7, cntr.Width, cntr.Height, control_hDC, 0, 0, 13369376)
                            Native.ReleaseDC(cntr.Handle, control_hDC)
                            g.ReleaseHdc(dc)
                        End Using
                    End If

                Case 4
                    If Not MainFormMinimized Then
                        Dim cntr As Control = VirtualScanner1.FrontPanel_SDS1
                        bmp1 = New Bitmap(cntr.Width - 10, cntr.Height - 15)
                        Using g As Graphics = Graphics.FromImage(bmp1)
                            Dim control_hDC As IntPtr = Native.GetDC(cntr.Handle)
                            Dim dc As IntPtr = g.GetHdc()
                            Native.BitBlt(dc, -7, -7, cntr.Width, cntr.Height, control_hDC, 0, 0, 13369376)
                            Native.ReleaseDC(cntr.Handle, control_hDC)
                            g.ReleaseHdc(dc)
                        End Using
                    End If
            End Select
        Catch ex As Exception
        End Try
        ' Image keeps a private copy of the last capture; returning clones lets the caller dispose
        ' what it gets without harming the cache.
        Static Image As Bitmap = Nothing
        Dim image1 As Bitmap = Nothing
        If bmp1 IsNot Nothing Then
            If Image IsNot Nothing Then Image.Dispose()
            Image = DirectCast(bmp1.Clone, Bitmap)
            image1 = Image
            If bmp1 IsNot Nothing Then bmp1.Dispose()
        Else
            If bmp1 Is Nothing Then
                image1 = Image
            End If
        End If

        If image1 Is Nothing Then
            ' The embedded fallback is loaded once per form, from the resource named after the
            ' radio type at that moment, and cloned on each return.
            Static FrontPanel As Bitmap = Nothing
            If FrontPanel Is Nothing Then
                FrontPanel = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("Panel_" & _RadioType.ToString & ".bmp"))
            End If
            image1 = FrontPanel
        End If
        Return DirectCast(image1.Clone, Bitmap)

    End Function

    ''' <summary>
    ''' Returns a new width-by-height bitmap holding the source area at (x, y); any part of that
    ''' area outside the source stays transparent, and the source is not disposed.
    ''' </summary>
    Private Function CropBitmap(ByVal original As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim bmp As Bitmap
        bmp = New Bitmap(width, height)

        Using g As Graphics = Graphics.FromImage(bmp)
            ' Draw the specified section of the source bitmap to the new one.
            Dim destRect As New Rectangle(0, 0, width, height)
            Dim srcRect As New Rectangle(x, y, width, height)
            g.DrawImage(original, destRect, srcRect, GraphicsUnit.Pixel)
        End Using


        Return bmp
    End Function

    ''' <summary>
    ''' Draws sourceRegion of sourceBmp into destRegion of destBmp, scaling if the two sizes differ,
    ''' and returns destBmp itself, so the caller owns the result.
    ''' </summary>
    Private Function CopyRegion(ByVal sourceBmp As Bitmap, ByVal sourceRegion As Rectangle, _
        ByVal destBmp As Bitmap, ByVal destRegion As Rectangle) _
        As Bitmap

        ' Copy the source region.
        Using g As Graphics = _
            Graphics.FromImage(destBmp)
            ' Copy from the source.
            g.DrawImage(sourceBmp, destRegion, _
                sourceRegion, GraphicsUnit.Pixel)
        End Using

        Return destBmp
    End Function

    ''' <summary>
    ''' Renders Display1 through DrawToBitmap into a copy that the caller owns; any failure,
    ''' including a zero-sized control, yields Nothing.
    ''' </summary>
    Private Function GetDisplay() As Bitmap

        Dim bmp As Bitmap = Nothing

        Try
            Dim cntr As Control = VirtualScanner1.Display1
            Using bmp0 As New Bitmap(cntr.Width, cntr.Height)
                cntr.DrawToBitmap(bmp0, cntr.ClientRectangle)
                bmp = DirectCast(bmp0.Clone, Bitmap)
            End Using
        Catch ex As Exception
        End Try
        Return bmp
    End Function

    ''' <summary>
    ''' Works like GetDisplay for FrequencyDisplay1, using its client size; the SDS radio types have
    ''' no frequency overlay and get Nothing.
    ''' </summary>
    Private Function GetFrequencyDisplay() As Bitmap
        Dim bmp As Bitmap = Nothing

        Select Case _RadioType
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                Exit Function
        End Select

        Try
            Dim cntr As Control = VirtualScanner1.FrequencyDisplay1
            Using bmp0 As New Bitmap(cntr.ClientSize.Width, cntr.ClientSize.Height)

                cntr.DrawToBitmap(bmp0, cntr.ClientRectangle)
                bmp = DirectCast(bmp0.Clone, Bitmap)
            End Using
        Catch ex As Exception
        End Try
        Return bmp
    End Function

    ''' <summary>
    ''' Keeps the mute checkbox a fixed distance from the form's bottom-right corner; for example, a
    ''' 741 by 223 form and a 60 by 17 checkbox give (661, 163).
    ''' </summary>
    Private Sub SetMuteLocation()
        VirtualScanner1.Mute_CheckBox.Location = New Point( _
            Me.Width - VirtualScanner1.Mute_CheckBox.Width - 20, Me.Height - VirtualScanner1.Mute_CheckBox.Height - 43)
    End Sub

    ''' <summary>
    ''' Setting False hides both overlays; setting True asks the next tick to place them, shows
    ''' DisplayPanel, and shows FrequencyPanel except for the SDS types. In both cases the hotspots
    ''' are rebuilt, since the softkey offsets depend on this state, and the mute checkbox is
    ''' repositioned.
    ''' </summary>
    Public Property MainFormMinimized() As Boolean
        Get
            Return _MainFormMinimized
        End Get
        Set(ByVal value As Boolean)
            _MainFormMinimized = value
            If Not _MainFormMinimized Then
                DisplayPanel.Visible = False
                FrequencyPanel.Visible = False
            ElseIf _MainFormMinimized Then
                ProcessSetDisplayLocationSize = True
                DisplayPanel.Visible = True
                Select Case _RadioType
                    Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                        FrequencyPanel.Visible = False
                    Case Else
                        FrequencyPanel.Visible = True
                End Select
            End If
            CreatePanelHotSpots()
            SetMuteLocation()
        End Set
    End Property

End Class
