''' <summary>
''' Hosts the VirtualScanner1 control in its own window. On load it sizes the window and lays out
''' the display, front panel or keypad, frequency display and mute checkbox according to
''' ScannerClass. It then creates a fresh ScannerControl owned by this form and has fMain position
''' it. Moving the window keeps that control following and stores the location for the next open. On
''' close, Close1 puts VirtualScanner1 back into fMain docked at the top, restores fMain.TopMost
''' from OnTop, and disposes this form.
''' </summary>
Friend Class FrmVirtualScanner

    Private FormFinishedLoading As Boolean

    Private Sub FrmVirtualScanner_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetFormIcon(Me)

        ' Restores the position stored by FrmVirtualScanner_Move.
        Location = FrmVirtualScannerLocation

        ' Only this window stays topmost while it is open; Close1 sets fMain.TopMost back from
        ' OnTop.
        If OnTop Then
            fMain.TopMost = False
            TopMost = True
        End If

        Select Case ScannerClass
            Case ScannerClassEnum.ScannerClassA
                ' For class A the window is sized before the null check below, so it still gets
                ' its width and height even when the layout is skipped.
                Width = fMain.Width - 10
                Height = VirtualScanner1.ScannerControl_A1.Bottom + SystemInformation.CaptionHeight + 30

                If VirtualScanner1.Display1 Is Nothing OrElse VirtualScanner1.Keypad_A1 Is Nothing OrElse VirtualScanner1.ScannerControl_A1 Is Nothing Then
                    Exit Select
                End If

                ' Spreads the three parts over an 886 px row: the width left after the three parts
                ' is split into four gaps, minus 3. Example: widths 300, 250 and 200 leave 136,
                ' giving x = 34 - 3 = 31. y centres the keypad vertically in Panel1.
                Dim x As Integer = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width - VirtualScanner1.ScannerControl_A1.Width) / 4) - 3
                Dim y As Integer = CInt((VirtualScanner1.Panel1.Height - VirtualScanner1.Keypad_A1.Height) / 2)
                VirtualScanner1.Display1.Location = New Point(x, y)
                VirtualScanner1.Keypad_A1.Location = New Point(VirtualScanner1.Display1.Right + x, y)
                ' Each part sits one gap to the right of the previous part's Right edge; the
                ' control part is pinned 4 px from the top.
                VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + x, 4)
                ' The frequency display is bottom-aligned with the keypad under the display's left
                ' edge. The mute checkbox is right-aligned to the display and ends 2 px below the
                ' keypad bottom.
                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.FrequencyDisplay1.Height)
                VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.Mute_CheckBox.Height + 2)
            Case ScannerClassEnum.ScannerClassB,
                   ScannerClassEnum.ScannerClassE

                ' For these classes the null check comes before sizing, so a missing part leaves
                ' the window size unchanged.
                If VirtualScanner1.FrontPanel_DMA1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then
                    Exit Select
                End If

                Width = VirtualScanner1.FrontPanel_DMA1.Width + 18
                Height = VirtualScanner1.FrontPanel_DMA1.Bottom + SystemInformation.CaptionHeight + 14

                VirtualScanner1.FrontPanel_DMA1.Location = New Point(0, 0)
                ' The display is placed at a fixed offset inside the front panel picture.
                VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_DMA1.Left + 96, 32)
                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + 1, VirtualScanner1.Display1.Bottom + 2)
                ' The mute checkbox goes in the bottom-right corner of Panel1 with a 1 px margin;
                ' classes C and D use the same placement.
                VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
            Case ScannerClassEnum.ScannerClassC
                If VirtualScanner1.FrontPanel_HP1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then
                    Exit Select
                End If

                Width = VirtualScanner1.FrontPanel_HP1.Width + 40
                Height = VirtualScanner1.FrontPanel_HP1.Bottom + SystemInformation.CaptionHeight + 14

                VirtualScanner1.FrontPanel_HP1.Location = New Point(0, 0)
                VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 16, 16)
                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 69, VirtualScanner1.FrontPanel_HP1.Top + 130)
                VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
            Case ScannerClassEnum.ScannerClassD
                If VirtualScanner1.FrontPanel_SDS1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then
                    Exit Select
                End If

                Width = VirtualScanner1.FrontPanel_SDS1.Width + 45
                Height = VirtualScanner1.FrontPanel_SDS1.Bottom + SystemInformation.CaptionHeight + 14
                VirtualScanner1.FrontPanel_SDS1.Location = New Point(0, 0)
                VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_SDS1.Left + 16, 16)

                ' Only these three radio types move the frequency display: to the right of the
                ' display in normal mode, or below it in VerticalMode. The empty cases leave it
                ' where it is.
                Select Case _RadioType
                    Case RadioType.BCD436HP,
                         RadioType.UBCD3600XLT,
                         RadioType.UBCD436PT
                        If Not VerticalMode Then
                            VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + VirtualScanner1.Display1.Width + 5, VirtualScanner1.Display1.Top + VirtualScanner1.Display1.Height - VirtualScanner1.FrequencyDisplay1.Height)
                        Else
                            VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 5)
                        End If
                    Case RadioType.SDS100
                    Case RadioType.SDS150
                    Case RadioType.SDS200
                    Case RadioType.SDS100E
                    Case RadioType.SDS200E
                    Case RadioType.USDS100
                    Case RadioType.BCD536HP
                    Case RadioType.BC780XLT
                    Case RadioType.BC785D
                    Case RadioType.BC796D
                    Case RadioType.BCD996T
                    Case RadioType.BCD996XT
                    Case RadioType.BCD996P2

                End Select
                VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
        End Select
        ' Any earlier ScannerControl is closed and disposed before a new one is created. Show(Me)
        ' makes this form its owner. Clearing ScannerControl_ABC_UserMoved lets
        ' SetScannerControl_ABC_Location place it.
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

        Text = _RadioType.ToString & " Virtual Scanner"

        ' Pending window messages from the layout above are processed before FormFinishedLoading
        ' is set.
        Application.DoEvents()
        FormFinishedLoading = True
    End Sub

    Private Sub FrmVirtualScanner_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' Keeps the scanner control following the window and saves the position for the next open.
        fMain.SetScannerControl_ABC_Location()
        FrmVirtualScannerLocation = Location
    End Sub

    Private Sub FrmVirtualScanner_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the window for classes B to E; class A ignores it.
        Select Case ScannerClass
            Case ScannerClassEnum.ScannerClassB,
                 ScannerClassEnum.ScannerClassC,
                 ScannerClassEnum.ScannerClassD,
                 ScannerClassEnum.ScannerClassE

                If e.KeyCode = Keys.Escape Then
                    Me.Close()
                End If

        End Select

    End Sub

    Private Sub FrmVirtualScanner_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves locations, resets ViewType to 0 and refreshes the menu check marks before Close1
        ' hands the scanner control back.
        fMain.SelLocations()
        ViewType = 0
        fMain.CheckMenuView()
        Close1()

    End Sub

    Sub Close1()

        ' The control is removed here first, since a control has one parent. It is added to fMain
        ' between SuspendLayout and ResumeLayout so the move takes one layout pass.
        FrmVirtualScanner1.Controls.Remove(VirtualScanner1)
        With fMain
            .SuspendLayout()
            fMain.Controls.Add(VirtualScanner1)
            ' MenuStrip1 goes to the back of the z-order, so with top docking it stays above
            ' VirtualScanner1.
            fMain.MenuStrip1.SendToBack()
            .ResumeLayout()
        End With
        ' Docking is set after the control is back in fMain, so it fills the top below the menu
        ' strip.
        VirtualScanner1.Dock = DockStyle.Top

        fMain.TopMost = OnTop

        ' fMain is resized through ReSize1 now that it contains the scanner again.
        fMain.ReSize1(7)

        ' Releases this form's resources once FormClosed has run.
        MyBase.Dispose()

    End Sub

    Private Sub FrmVirtualScanner_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' Wheel input over the window is routed through the shared handler, which moves the focus
        ' to the display.
        Common_MouseWheel(e)
    End Sub

    ''' <summary>
    ''' The display handles the wheel itself (knob, zoom, menu) once it has the focus, so the
    ''' window hands the focus to it.
    ''' </summary>
    Private Sub Common_MouseWheel(ByVal e As MouseEventArgs)
        ' Does nothing when the display part does not exist or already has the focus.
        If VirtualScanner1.Display1 IsNot Nothing AndAlso Not VirtualScanner1.Display1.Focused Then VirtualScanner1.Display1.Focus()
    End Sub

End Class
