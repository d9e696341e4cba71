Partial Class FrmProfileEditor
    Inherits BaseForm

#Region " Windows Form Designer generated code "

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponentPart2()
    Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    '
    'DGV_ScanSelection
    '
    DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle66.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle66.SelectionBackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle66.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle66.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_ScanSelection.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle66
    Me.DGV_ScanSelection.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV_ScanSelection.GridColor = System.Drawing.SystemColors.Control
    Me.DGV_ScanSelection.Location = New System.Drawing.Point(8, 133)
    Me.DGV_ScanSelection.Name = "DGV_ScanSelection"
    Me.DGV_ScanSelection.RowHeadersVisible = False
    Me.DGV_ScanSelection.RowHeadersWidth = 20
    Me.DGV_ScanSelection.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DGV_ScanSelection.Size = New System.Drawing.Size(1816, 198)
    Me.DGV_ScanSelection.TabIndex = 1
    '
    'DmLabel2
    '
    Me.DmLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.DmLabel2.BackColor = System.Drawing.SystemColors.Window
    Me.DmLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DmLabel2.Location = New System.Drawing.Point(8, 113)
    Me.DmLabel2.Name = "DmLabel2"
    Me.DmLabel2.Size = New System.Drawing.Size(1816, 16)
    Me.DmLabel2.TabIndex = 2
    Me.DmLabel2.Text = "After changing the favorite options and saved, the favorites lists should be reope" & _
        "ned in the Favorites Editor so the changes are reflected there"
    Me.DmLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label77
    '
    Me.Label77.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label77.BackColor = System.Drawing.Color.LemonChiffon
    Me.Label77.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label77.Location = New System.Drawing.Point(8, 89)
    Me.Label77.Name = "Label77"
    Me.Label77.Size = New System.Drawing.Size(1816, 20)
    Me.Label77.TabIndex = 0
    Me.Label77.Text = "Favorites lists folder not selected or not found"
    Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'groupBox1
    '
    Me.groupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.groupBox1.Controls.Add(Me.DmLabel1)
    Me.groupBox1.Controls.Add(Me.DmButton1)
    Me.groupBox1.Controls.Add(Me.ChangeFolder_Button)
    Me.groupBox1.Controls.Add(Me.TextBoxFavoritesFolder)
    Me.groupBox1.Controls.Add(Me.Label76)
    Me.groupBox1.Controls.Add(Me.MonitorSws_CheckBox)
    Me.groupBox1.Controls.Add(Me.MonitorHpdb_CheckBox)
    Me.groupBox1.Location = New System.Drawing.Point(8, 3)
    Me.groupBox1.Name = "groupBox1"
    Me.groupBox1.Size = New System.Drawing.Size(1816, 86)
    Me.groupBox1.TabIndex = 0
    Me.groupBox1.TabStop = False
    '
    'DmLabel1
    '
    Me.DmLabel1.AutoSize = True
    Me.DmLabel1.Location = New System.Drawing.Point(522, 60)
    Me.DmLabel1.Name = "DmLabel1"
    Me.DmLabel1.Size = New System.Drawing.Size(394, 16)
    Me.DmLabel1.TabIndex = 6
    Me.DmLabel1.Text = "After changing the favorite options in the Favorites Editor and saved"
    '
    'DmButton1
    '
    Me.DmButton1.Location = New System.Drawing.Point(349, 55)
    Me.DmButton1.Name = "DmButton1"
    Me.DmButton1.Size = New System.Drawing.Size(165, 26)
    Me.DmButton1.TabIndex = 5
    Me.DmButton1.Text = "Refresh Favorite Options"
    Me.DmButton1.UseVisualStyleBackColor = True
    '
    'ChangeFolder_Button
    '
    Me.ChangeFolder_Button.Location = New System.Drawing.Point(840, 30)
    Me.ChangeFolder_Button.Name = "ChangeFolder_Button"
    Me.ChangeFolder_Button.Size = New System.Drawing.Size(31, 23)
    Me.ChangeFolder_Button.TabIndex = 4
    Me.ChangeFolder_Button.Text = "..."
    Me.ChangeFolder_Button.UseVisualStyleBackColor = True
    '
    'TextBoxFavoritesFolder
    '
    Me.TextBoxFavoritesFolder.BackColor = System.Drawing.SystemColors.ControlLightLight
    Me.TextBoxFavoritesFolder.Location = New System.Drawing.Point(302, 30)
    Me.TextBoxFavoritesFolder.Name = "TextBoxFavoritesFolder"
    Me.TextBoxFavoritesFolder.ReadOnly = True
    Me.TextBoxFavoritesFolder.Size = New System.Drawing.Size(532, 22)
    Me.TextBoxFavoritesFolder.TabIndex = 3
    Me.TextBoxFavoritesFolder.TabStop = False
    '
    'Label76
    '
    Me.Label76.AutoSize = True
    Me.Label76.Location = New System.Drawing.Point(302, 11)
    Me.Label76.Name = "Label76"
    Me.Label76.Size = New System.Drawing.Size(131, 16)
    Me.Label76.TabIndex = 2
    Me.Label76.Text = "Favorites Lists Folder"
    '
    'MonitorSws_CheckBox
    '
    Me.MonitorSws_CheckBox.AutoSize = True
    Me.MonitorSws_CheckBox.Location = New System.Drawing.Point(23, 47)
    Me.MonitorSws_CheckBox.Name = "MonitorSws_CheckBox"
    Me.MonitorSws_CheckBox.Size = New System.Drawing.Size(175, 20)
    Me.MonitorSws_CheckBox.TabIndex = 1
    Me.MonitorSws_CheckBox.Text = "Monitor Search with Scan"
    Me.MonitorSws_CheckBox.UseVisualStyleBackColor = True
    '
    'MonitorHpdb_CheckBox
    '
    Me.MonitorHpdb_CheckBox.AutoSize = True
    Me.MonitorHpdb_CheckBox.Location = New System.Drawing.Point(23, 21)
    Me.MonitorHpdb_CheckBox.Name = "MonitorHpdb_CheckBox"
    Me.MonitorHpdb_CheckBox.Size = New System.Drawing.Size(153, 20)
    Me.MonitorHpdb_CheckBox.TabIndex = 0
    Me.MonitorHpdb_CheckBox.Text = "Monitor Full Database"
    Me.MonitorHpdb_CheckBox.UseVisualStyleBackColor = True
    '
    'tabPage_ServiceTypes
    '
    Me.tabPage_ServiceTypes.AutoScroll = True
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button6)
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button5)
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button4)
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button3)
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button2)
    Me.tabPage_ServiceTypes.Controls.Add(Me.Button1)
    Me.tabPage_ServiceTypes.Controls.Add(Me.DmLabel6)
    Me.tabPage_ServiceTypes.Controls.Add(Me.DmLabel5)
    Me.tabPage_ServiceTypes.Controls.Add(Me.CustomFuncTag_CheckedListBox)
    Me.tabPage_ServiceTypes.Controls.Add(Me.FuncTag_CheckedListBox)
    Me.tabPage_ServiceTypes.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_ServiceTypes.Name = "tabPage_ServiceTypes"
    Me.tabPage_ServiceTypes.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage_ServiceTypes.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_ServiceTypes.TabIndex = 1
    Me.tabPage_ServiceTypes.Text = "Service Types"
    Me.tabPage_ServiceTypes.UseVisualStyleBackColor = True
    '
    'Button6
    '
    Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button6.Location = New System.Drawing.Point(827, 682)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(162, 28)
    Me.Button6.TabIndex = 23
    Me.Button6.Text = "Reset to Default Settings"
    Me.Button6.UseVisualStyleBackColor = True
    '
    'Button5
    '
    Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button5.Location = New System.Drawing.Point(705, 682)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(103, 28)
    Me.Button5.TabIndex = 22
    Me.Button5.Text = "Uncheck All"
    Me.Button5.UseVisualStyleBackColor = True
    '
    'Button4
    '
    Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button4.Location = New System.Drawing.Point(583, 682)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(103, 28)
    Me.Button4.TabIndex = 21
    Me.Button4.Text = "Check All"
    Me.Button4.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button3.Location = New System.Drawing.Point(331, 682)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(162, 28)
    Me.Button3.TabIndex = 20
    Me.Button3.Text = "Reset to Default Settings"
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Button2
    '
    Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button2.Location = New System.Drawing.Point(209, 682)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(103, 28)
    Me.Button2.TabIndex = 19
    Me.Button2.Text = "Uncheck All"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button1.Location = New System.Drawing.Point(87, 682)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(103, 28)
    Me.Button1.TabIndex = 18
    Me.Button1.Text = "Check All"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'DmLabel6
    '
    Me.DmLabel6.AutoSize = True
    Me.DmLabel6.Location = New System.Drawing.Point(583, 11)
    Me.DmLabel6.Name = "DmLabel6"
    Me.DmLabel6.Size = New System.Drawing.Size(136, 16)
    Me.DmLabel6.TabIndex = 24
    Me.DmLabel6.Text = "Custom Service Types"
    '
    'DmLabel5
    '
    Me.DmLabel5.AutoSize = True
    Me.DmLabel5.Location = New System.Drawing.Point(8, 8)
    Me.DmLabel5.Name = "DmLabel5"
    Me.DmLabel5.Size = New System.Drawing.Size(87, 16)
    Me.DmLabel5.TabIndex = 7
    Me.DmLabel5.Text = "Service Types"
    '
    'CustomFuncTag_CheckedListBox
    '
    Me.CustomFuncTag_CheckedListBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.CustomFuncTag_CheckedListBox.CheckOnClick = True
    Me.CustomFuncTag_CheckedListBox.FormattingEnabled = True
    Me.CustomFuncTag_CheckedListBox.Location = New System.Drawing.Point(583, 30)
    Me.CustomFuncTag_CheckedListBox.Name = "CustomFuncTag_CheckedListBox"
    Me.CustomFuncTag_CheckedListBox.Size = New System.Drawing.Size(406, 633)
    Me.CustomFuncTag_CheckedListBox.TabIndex = 1
    '
    'FuncTag_CheckedListBox
    '
    Me.FuncTag_CheckedListBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.FuncTag_CheckedListBox.CheckOnClick = True
    Me.FuncTag_CheckedListBox.FormattingEnabled = True
    Me.FuncTag_CheckedListBox.Location = New System.Drawing.Point(8, 30)
    Me.FuncTag_CheckedListBox.MultiColumn = True
    Me.FuncTag_CheckedListBox.Name = "FuncTag_CheckedListBox"
    Me.FuncTag_CheckedListBox.Size = New System.Drawing.Size(554, 633)
    Me.FuncTag_CheckedListBox.TabIndex = 2
    '
    'tabPage_Location
    '
    Me.tabPage_Location.AutoScroll = True
    Me.tabPage_Location.Controls.Add(Me.DGV_Poi)
    Me.tabPage_Location.Controls.Add(Me.GoogleMapAllLocationsButton)
    Me.tabPage_Location.Controls.Add(Me.groupBox3)
    Me.tabPage_Location.Controls.Add(Me.Label25)
    Me.tabPage_Location.Controls.Add(Me.groupBox2)
    Me.tabPage_Location.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_Location.Name = "tabPage_Location"
    Me.tabPage_Location.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage_Location.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_Location.TabIndex = 0
    Me.tabPage_Location.Text = "Location Settings"
    Me.tabPage_Location.UseVisualStyleBackColor = True
    '
    'DGV_Poi
    '
    Me.DGV_Poi.AllowUserToAddRows = False
    Me.DGV_Poi.AllowUserToDeleteRows = False
    Me.DGV_Poi.AllowUserToResizeColumns = False
    Me.DGV_Poi.AllowUserToResizeRows = False
    Me.DGV_Poi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.DGV_Poi.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DGV_Poi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle67.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle67.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle67.SelectionBackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_Poi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle67
    Me.DGV_Poi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV_Poi.GridColor = System.Drawing.SystemColors.Control
    Me.DGV_Poi.Location = New System.Drawing.Point(8, 235)
    Me.DGV_Poi.Name = "DGV_Poi"
    Me.DGV_Poi.RowHeadersVisible = False
    Me.DGV_Poi.RowHeadersWidth = 20
    Me.DGV_Poi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DGV_Poi.Size = New System.Drawing.Size(1816, 592)
    Me.DGV_Poi.TabIndex = 2
    '
    'GoogleMapAllLocationsButton
    '
    Me.GoogleMapAllLocationsButton.Location = New System.Drawing.Point(308, 206)
    Me.GoogleMapAllLocationsButton.Name = "GoogleMapAllLocationsButton"
    Me.GoogleMapAllLocationsButton.Size = New System.Drawing.Size(175, 23)
    Me.GoogleMapAllLocationsButton.TabIndex = 1
    Me.GoogleMapAllLocationsButton.Text = "Google Map All Locations"
    Me.GoogleMapAllLocationsButton.UseVisualStyleBackColor = True
    '
    'groupBox3
    '
    Me.groupBox3.Controls.Add(Me.GpsFunction_ComboBox)
    Me.groupBox3.Controls.Add(Me.DmLabel4)
    Me.groupBox3.Controls.Add(Me.GpsBps_ComboBox)
    Me.groupBox3.Controls.Add(Me.GpsFormat_ComboBox)
    Me.groupBox3.Controls.Add(Me.label6)
    Me.groupBox3.Controls.Add(Me.label4)
    Me.groupBox3.Location = New System.Drawing.Point(448, 8)
    Me.groupBox3.Name = "groupBox3"
    Me.groupBox3.Size = New System.Drawing.Size(298, 158)
    Me.groupBox3.TabIndex = 8
    Me.groupBox3.TabStop = False
    Me.groupBox3.Text = "GPS Options"
    '
    'GpsFunction_ComboBox
    '
    Me.GpsFunction_ComboBox.FormattingEnabled = True
    Me.GpsFunction_ComboBox.Location = New System.Drawing.Point(111, 92)
    Me.GpsFunction_ComboBox.Name = "GpsFunction_ComboBox"
    Me.GpsFunction_ComboBox.Size = New System.Drawing.Size(170, 24)
    Me.GpsFunction_ComboBox.TabIndex = 5
    '
    'DmLabel4
    '
    Me.DmLabel4.AutoSize = True
    Me.DmLabel4.Location = New System.Drawing.Point(8, 96)
    Me.DmLabel4.Name = "DmLabel4"
    Me.DmLabel4.Size = New System.Drawing.Size(89, 16)
    Me.DmLabel4.TabIndex = 4
    Me.DmLabel4.Text = "GPS Function"
    '
    'GpsBps_ComboBox
    '
    Me.GpsBps_ComboBox.FormattingEnabled = True
    Me.GpsBps_ComboBox.Location = New System.Drawing.Point(111, 58)
    Me.GpsBps_ComboBox.Name = "GpsBps_ComboBox"
    Me.GpsBps_ComboBox.Size = New System.Drawing.Size(170, 24)
    Me.GpsBps_ComboBox.TabIndex = 3
    '
    'GpsFormat_ComboBox
    '
    Me.GpsFormat_ComboBox.FormattingEnabled = True
    Me.GpsFormat_ComboBox.Location = New System.Drawing.Point(111, 24)
    Me.GpsFormat_ComboBox.Name = "GpsFormat_ComboBox"
    Me.GpsFormat_ComboBox.Size = New System.Drawing.Size(170, 24)
    Me.GpsFormat_ComboBox.TabIndex = 1
    Me.GpsFormat_ComboBox.Text = "DMS : DDD MM'SS.ss"
    '
    'label6
    '
    Me.label6.AutoSize = True
    Me.label6.Location = New System.Drawing.Point(29, 62)
    Me.label6.Name = "label6"
    Me.label6.Size = New System.Drawing.Size(68, 16)
    Me.label6.TabIndex = 2
    Me.label6.Text = "Baud Rate"
    '
    'label4
    '
    Me.label4.AutoSize = True
    Me.label4.Location = New System.Drawing.Point(49, 28)
    Me.label4.Name = "label4"
    Me.label4.Size = New System.Drawing.Size(48, 16)
    Me.label4.TabIndex = 0
    Me.label4.Text = "Format"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Location = New System.Drawing.Point(8, 209)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(108, 16)
    Me.Label25.TabIndex = 0
    Me.Label25.Text = "Points Of Interest"
    '
    'groupBox2
    '
    Me.groupBox2.Controls.Add(Me.AddressButton)
    Me.groupBox2.Controls.Add(Me.GoogleMapCurrentLocationButton)
    Me.groupBox2.Controls.Add(Me.ComputerLocationButton)
    Me.groupBox2.Controls.Add(Me.EnterZip_Button)
    Me.groupBox2.Controls.Add(Me.RemovePoi_Button)
    Me.groupBox2.Controls.Add(Me.RecallPoi_Button)
    Me.groupBox2.Controls.Add(Me.AppendPoi_Button)
    Me.groupBox2.Controls.Add(Me.label1)
    Me.groupBox2.Controls.Add(Me.CurrentRange_ComboBox)
    Me.groupBox2.Controls.Add(Me.label3)
    Me.groupBox2.Controls.Add(Me.CurrentLongitude_TextBox)
    Me.groupBox2.Controls.Add(Me.label2)
    Me.groupBox2.Controls.Add(Me.CurrentLatitude_TextBox)
    Me.groupBox2.Location = New System.Drawing.Point(8, 8)
    Me.groupBox2.Name = "groupBox2"
    Me.groupBox2.Size = New System.Drawing.Size(419, 192)
    Me.groupBox2.TabIndex = 0
    Me.groupBox2.TabStop = False
    Me.groupBox2.Text = "Current Location Settings"
    '
    'GoogleMapCurrentLocationButton
    '
    Me.GoogleMapCurrentLocationButton.Location = New System.Drawing.Point(12, 156)
    Me.GoogleMapCurrentLocationButton.Name = "GoogleMapCurrentLocationButton"
    Me.GoogleMapCurrentLocationButton.Size = New System.Drawing.Size(215, 23)
    Me.GoogleMapCurrentLocationButton.TabIndex = 6
    Me.GoogleMapCurrentLocationButton.Text = "Google Map Current Location"
    Me.GoogleMapCurrentLocationButton.UseVisualStyleBackColor = True
    '
    'ComputerLocationButton
    '
    Me.ComputerLocationButton.Location = New System.Drawing.Point(244, 14)
    Me.ComputerLocationButton.Name = "ComputerLocationButton"
    Me.ComputerLocationButton.Size = New System.Drawing.Size(158, 23)
    Me.ComputerLocationButton.TabIndex = 7
    Me.ComputerLocationButton.Text = "Computer Location"
    Me.ComputerLocationButton.UseVisualStyleBackColor = True
    '
    'EnterZip_Button
    '
    Me.EnterZip_Button.Location = New System.Drawing.Point(244, 72)
    Me.EnterZip_Button.Name = "EnterZip_Button"
    Me.EnterZip_Button.Size = New System.Drawing.Size(158, 23)
    Me.EnterZip_Button.TabIndex = 9
    Me.EnterZip_Button.Text = "Zip/Postal"
    Me.EnterZip_Button.UseVisualStyleBackColor = True
    '
    'RemovePoi_Button
    '
    Me.RemovePoi_Button.Location = New System.Drawing.Point(244, 156)
    Me.RemovePoi_Button.Name = "RemovePoi_Button"
    Me.RemovePoi_Button.Size = New System.Drawing.Size(158, 23)
    Me.RemovePoi_Button.TabIndex = 12
    Me.RemovePoi_Button.Text = "Remove"
    Me.RemovePoi_Button.UseVisualStyleBackColor = True
    '
    'RecallPoi_Button
    '
    Me.RecallPoi_Button.Location = New System.Drawing.Point(244, 128)
    Me.RecallPoi_Button.Name = "RecallPoi_Button"
    Me.RecallPoi_Button.Size = New System.Drawing.Size(158, 23)
    Me.RecallPoi_Button.TabIndex = 11
    Me.RecallPoi_Button.Text = "Recall"
    Me.RecallPoi_Button.UseVisualStyleBackColor = True
    '
    'AppendPoi_Button
    '
    Me.AppendPoi_Button.Location = New System.Drawing.Point(244, 100)
    Me.AppendPoi_Button.Name = "AppendPoi_Button"
    Me.AppendPoi_Button.Size = New System.Drawing.Size(158, 23)
    Me.AppendPoi_Button.TabIndex = 10
    Me.AppendPoi_Button.Text = "Append"
    Me.AppendPoi_Button.UseVisualStyleBackColor = True
    '
    'label1
    '
    Me.label1.AutoSize = True
    Me.label1.Location = New System.Drawing.Point(19, 31)
    Me.label1.Name = "label1"
    Me.label1.Size = New System.Drawing.Size(53, 16)
    Me.label1.TabIndex = 0
    Me.label1.Text = "Latitude"
    '
    'CurrentRange_ComboBox
    '
    Me.CurrentRange_ComboBox.FormattingEnabled = True
    Me.CurrentRange_ComboBox.Location = New System.Drawing.Point(82, 83)
    Me.CurrentRange_ComboBox.Name = "CurrentRange_ComboBox"
    Me.CurrentRange_ComboBox.Size = New System.Drawing.Size(145, 24)
    Me.CurrentRange_ComboBox.TabIndex = 5
    Me.CurrentRange_ComboBox.Text = "0"
    '
    'label3
    '
    Me.label3.AutoSize = True
    Me.label3.Location = New System.Drawing.Point(28, 86)
    Me.label3.Name = "label3"
    Me.label3.Size = New System.Drawing.Size(44, 16)
    Me.label3.TabIndex = 4
    Me.label3.Text = "Range"
    '
    'CurrentLongitude_TextBox
    '
    Me.CurrentLongitude_TextBox.Location = New System.Drawing.Point(82, 55)
    Me.CurrentLongitude_TextBox.Name = "CurrentLongitude_TextBox"
    Me.CurrentLongitude_TextBox.Size = New System.Drawing.Size(145, 22)
    Me.CurrentLongitude_TextBox.TabIndex = 3
    Me.CurrentLongitude_TextBox.Text = "0 00'00.00"
    '
    'label2
    '
    Me.label2.AutoSize = True
    Me.label2.Location = New System.Drawing.Point(9, 58)
    Me.label2.Name = "label2"
    Me.label2.Size = New System.Drawing.Size(63, 16)
    Me.label2.TabIndex = 2
    Me.label2.Text = "Longitude"
    '
    'CurrentLatitude_TextBox
    '
    Me.CurrentLatitude_TextBox.Location = New System.Drawing.Point(82, 28)
    Me.CurrentLatitude_TextBox.Name = "CurrentLatitude_TextBox"
    Me.CurrentLatitude_TextBox.Size = New System.Drawing.Size(145, 22)
    Me.CurrentLatitude_TextBox.TabIndex = 1
    Me.CurrentLatitude_TextBox.Text = "0 00'00.00"
    '
    'tabPage_SearchCommon
    '
    Me.tabPage_SearchCommon.AutoScroll = True
    Me.tabPage_SearchCommon.Controls.Add(Me.groupBox12)
    Me.tabPage_SearchCommon.Controls.Add(Me.groupBox10)
    Me.tabPage_SearchCommon.Controls.Add(Me.groupBox20)
    Me.tabPage_SearchCommon.Controls.Add(Me.groupBox19)
    Me.tabPage_SearchCommon.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_SearchCommon.Name = "tabPage_SearchCommon"
    Me.tabPage_SearchCommon.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_SearchCommon.TabIndex = 12
    Me.tabPage_SearchCommon.Text = "Search/Close Call"
    Me.tabPage_SearchCommon.UseVisualStyleBackColor = True
    '
    'groupBox12
    '
    Me.groupBox12.Controls.Add(Me.button_GlobalAvoids)
    Me.groupBox12.Location = New System.Drawing.Point(345, 337)
    Me.groupBox12.Name = "groupBox12"
    Me.groupBox12.Size = New System.Drawing.Size(324, 95)
    Me.groupBox12.TabIndex = 5
    Me.groupBox12.TabStop = False
    Me.groupBox12.Text = "Avoided Frequencies"
    '
    'button_GlobalAvoids
    '
    Me.button_GlobalAvoids.Location = New System.Drawing.Point(57, 34)
    Me.button_GlobalAvoids.Name = "button_GlobalAvoids"
    Me.button_GlobalAvoids.Size = New System.Drawing.Size(217, 28)
    Me.button_GlobalAvoids.TabIndex = 5
    Me.button_GlobalAvoids.Text = "Review && Edit"
    Me.button_GlobalAvoids.UseVisualStyleBackColor = True
    '
    'groupBox10
    '
    Me.groupBox10.Controls.Add(Me.Label84)
    Me.groupBox10.Controls.Add(Me.ComboBox_SrchKey3)
    Me.groupBox10.Controls.Add(Me.ComboBox_SrchKey2)
    Me.groupBox10.Controls.Add(Me.ComboBox_SrchKey1)
    Me.groupBox10.Controls.Add(Me.label17)
    Me.groupBox10.Controls.Add(Me.label15)
    Me.groupBox10.Location = New System.Drawing.Point(345, 177)
    Me.groupBox10.Name = "groupBox10"
    Me.groupBox10.Size = New System.Drawing.Size(324, 145)
    Me.groupBox10.TabIndex = 3
    Me.groupBox10.TabStop = False
    Me.groupBox10.Text = "Search Keys"
    '
    'Label84
    '
    Me.Label84.AutoSize = True
    Me.Label84.Location = New System.Drawing.Point(23, 36)
    Me.Label84.Name = "Label84"
    Me.Label84.Size = New System.Drawing.Size(86, 16)
    Me.Label84.TabIndex = 6
    Me.Label84.Text = "Search Key 1"
    '
    'ComboBox_SrchKey3
    '
    Me.ComboBox_SrchKey3.FormattingEnabled = True
    Me.ComboBox_SrchKey3.Location = New System.Drawing.Point(127, 93)
    Me.ComboBox_SrchKey3.Name = "ComboBox_SrchKey3"
    Me.ComboBox_SrchKey3.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchKey3.TabIndex = 5
    '
    'ComboBox_SrchKey2
    '
    Me.ComboBox_SrchKey2.FormattingEnabled = True
    Me.ComboBox_SrchKey2.Location = New System.Drawing.Point(127, 61)
    Me.ComboBox_SrchKey2.Name = "ComboBox_SrchKey2"
    Me.ComboBox_SrchKey2.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchKey2.TabIndex = 4
    '
    'ComboBox_SrchKey1
    '
    Me.ComboBox_SrchKey1.FormattingEnabled = True
    Me.ComboBox_SrchKey1.Location = New System.Drawing.Point(127, 29)
    Me.ComboBox_SrchKey1.Name = "ComboBox_SrchKey1"
    Me.ComboBox_SrchKey1.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchKey1.TabIndex = 3
    '
    'label17
    '
    Me.label17.AutoSize = True
    Me.label17.Location = New System.Drawing.Point(23, 97)
    Me.label17.Name = "label17"
    Me.label17.Size = New System.Drawing.Size(86, 16)
    Me.label17.TabIndex = 2
    Me.label17.Text = "Search Key 3"
    '
    'label15
    '
    Me.label15.AutoSize = True
    Me.label15.Location = New System.Drawing.Point(23, 67)
    Me.label15.Name = "label15"
    Me.label15.Size = New System.Drawing.Size(86, 16)
    Me.label15.TabIndex = 1
    Me.label15.Text = "Search Key 2"
    '
    'groupBox20
    '
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchClo_Delay)
    Me.groupBox20.Controls.Add(Me.label22)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloP25Treshold)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloP25TresholMode)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloP25Wating)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloDAgc)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloAAgc)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchClo_Modulation)
    Me.groupBox20.Controls.Add(Me.ComboBox_SrchCloAttenuator)
    Me.groupBox20.Controls.Add(Me.label8)
    Me.groupBox20.Controls.Add(Me.label9)
    Me.groupBox20.Controls.Add(Me.label43)
    Me.groupBox20.Controls.Add(Me.label59)
    Me.groupBox20.Controls.Add(Me.label47)
    Me.groupBox20.Controls.Add(Me.label58)
    Me.groupBox20.Controls.Add(Me.label57)
    Me.groupBox20.Location = New System.Drawing.Point(8, 9)
    Me.groupBox20.Name = "groupBox20"
    Me.groupBox20.Size = New System.Drawing.Size(316, 423)
    Me.groupBox20.TabIndex = 0
    Me.groupBox20.TabStop = False
    Me.groupBox20.Text = "Quick Search/ Close Call Settings"
    '
    'ComboBox_SrchClo_Delay
    '
    Me.ComboBox_SrchClo_Delay.FormattingEnabled = True
    Me.ComboBox_SrchClo_Delay.Location = New System.Drawing.Point(171, 114)
    Me.ComboBox_SrchClo_Delay.Name = "ComboBox_SrchClo_Delay"
    Me.ComboBox_SrchClo_Delay.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchClo_Delay.TabIndex = 5
    '
    'label22
    '
    Me.label22.AutoSize = True
    Me.label22.Location = New System.Drawing.Point(68, 117)
    Me.label22.Name = "label22"
    Me.label22.Size = New System.Drawing.Size(40, 16)
    Me.label22.TabIndex = 4
    Me.label22.Text = "Delay"
    '
    'ComboBox_SrchCloP25Treshold
    '
    Me.ComboBox_SrchCloP25Treshold.FormattingEnabled = True
    Me.ComboBox_SrchCloP25Treshold.Location = New System.Drawing.Point(171, 314)
    Me.ComboBox_SrchCloP25Treshold.Name = "ComboBox_SrchCloP25Treshold"
    Me.ComboBox_SrchCloP25Treshold.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloP25Treshold.TabIndex = 15
    '
    'ComboBox_SrchCloP25TresholMode
    '
    Me.ComboBox_SrchCloP25TresholMode.FormattingEnabled = True
    Me.ComboBox_SrchCloP25TresholMode.Location = New System.Drawing.Point(171, 274)
    Me.ComboBox_SrchCloP25TresholMode.Name = "ComboBox_SrchCloP25TresholMode"
    Me.ComboBox_SrchCloP25TresholMode.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloP25TresholMode.TabIndex = 13
    '
    'ComboBox_SrchCloP25Wating
    '
    Me.ComboBox_SrchCloP25Wating.FormattingEnabled = True
    Me.ComboBox_SrchCloP25Wating.Location = New System.Drawing.Point(171, 234)
    Me.ComboBox_SrchCloP25Wating.Name = "ComboBox_SrchCloP25Wating"
    Me.ComboBox_SrchCloP25Wating.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloP25Wating.TabIndex = 11
    '
    'ComboBox_SrchCloDAgc
    '
    Me.ComboBox_SrchCloDAgc.FormattingEnabled = True
    Me.ComboBox_SrchCloDAgc.Location = New System.Drawing.Point(171, 192)
    Me.ComboBox_SrchCloDAgc.Name = "ComboBox_SrchCloDAgc"
    Me.ComboBox_SrchCloDAgc.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloDAgc.TabIndex = 9
    '
    'ComboBox_SrchCloAAgc
    '
    Me.ComboBox_SrchCloAAgc.FormattingEnabled = True
    Me.ComboBox_SrchCloAAgc.Location = New System.Drawing.Point(171, 154)
    Me.ComboBox_SrchCloAAgc.Name = "ComboBox_SrchCloAAgc"
    Me.ComboBox_SrchCloAAgc.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloAAgc.TabIndex = 7
    '
    'ComboBox_SrchClo_Modulation
    '
    Me.ComboBox_SrchClo_Modulation.FormattingEnabled = True
    Me.ComboBox_SrchClo_Modulation.Location = New System.Drawing.Point(171, 74)
    Me.ComboBox_SrchClo_Modulation.Name = "ComboBox_SrchClo_Modulation"
    Me.ComboBox_SrchClo_Modulation.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchClo_Modulation.TabIndex = 3
    '
    'ComboBox_SrchCloAttenuator
    '
    Me.ComboBox_SrchCloAttenuator.FormattingEnabled = True
    Me.ComboBox_SrchCloAttenuator.Location = New System.Drawing.Point(171, 34)
    Me.ComboBox_SrchCloAttenuator.Name = "ComboBox_SrchCloAttenuator"
    Me.ComboBox_SrchCloAttenuator.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_SrchCloAttenuator.TabIndex = 1
    '
    'label8
    '
    Me.label8.AutoSize = True
    Me.label8.Location = New System.Drawing.Point(70, 37)
    Me.label8.Name = "label8"
    Me.label8.Size = New System.Drawing.Size(67, 16)
    Me.label8.TabIndex = 0
    Me.label8.Text = "Attenuator"
    '
    'label9
    '
    Me.label9.AutoSize = True
    Me.label9.Location = New System.Drawing.Point(67, 77)
    Me.label9.Name = "label9"
    Me.label9.Size = New System.Drawing.Size(70, 16)
    Me.label9.TabIndex = 2
    Me.label9.Text = "Modulation"
    '
    'label43
    '
    Me.label43.AutoSize = True
    Me.label43.Location = New System.Drawing.Point(59, 157)
    Me.label43.Name = "label43"
    Me.label43.Size = New System.Drawing.Size(78, 16)
    Me.label43.TabIndex = 6
    Me.label43.Text = "Analog AGC"
    '
    'label59
    '
    Me.label59.AutoSize = True
    Me.label59.Location = New System.Drawing.Point(14, 317)
    Me.label59.Name = "label59"
    Me.label59.Size = New System.Drawing.Size(136, 16)
    Me.label59.TabIndex = 14
    Me.label59.Text = "Digital Threshold Level"
    '
    'label47
    '
    Me.label47.AutoSize = True
    Me.label47.Location = New System.Drawing.Point(63, 197)
    Me.label47.Name = "label47"
    Me.label47.Size = New System.Drawing.Size(74, 16)
    Me.label47.TabIndex = 8
    Me.label47.Text = "Digital AGC"
    '
    'label58
    '
    Me.label58.AutoSize = True
    Me.label58.Location = New System.Drawing.Point(11, 277)
    Me.label58.Name = "label58"
    Me.label58.Size = New System.Drawing.Size(139, 16)
    Me.label58.TabIndex = 12
    Me.label58.Text = "Digital Threshold Mode"
    '
    'label57
    '
    Me.label57.AutoSize = True
    Me.label57.Location = New System.Drawing.Point(27, 237)
    Me.label57.Name = "label57"
    Me.label57.Size = New System.Drawing.Size(123, 16)
    Me.label57.TabIndex = 10
    Me.label57.Text = "Digital Waiting Time"
    '
    'groupBox19
    '
    Me.groupBox19.Controls.Add(Me.comboBox_SrchClo_R836Filter)
    Me.groupBox19.Controls.Add(Me.Label25_)
    Me.groupBox19.Controls.Add(Me.ComboBox_RepeaterFind)
    Me.groupBox19.Controls.Add(Me.label7)
    Me.groupBox19.Location = New System.Drawing.Point(345, 14)
    Me.groupBox19.Name = "groupBox19"
    Me.groupBox19.Size = New System.Drawing.Size(324, 157)
    Me.groupBox19.TabIndex = 1
    Me.groupBox19.TabStop = False
    Me.groupBox19.Text = "Custom Search/Quick Search/ Close Call Setting"
    '
    'comboBox_SrchClo_R836Filter
    '
    Me.comboBox_SrchClo_R836Filter.FormattingEnabled = True
    Me.comboBox_SrchClo_R836Filter.Location = New System.Drawing.Point(127, 77)
    Me.comboBox_SrchClo_R836Filter.Name = "comboBox_SrchClo_R836Filter"
    Me.comboBox_SrchClo_R836Filter.Size = New System.Drawing.Size(121, 24)
    Me.comboBox_SrchClo_R836Filter.TabIndex = 5
    '
    'Label25_
    '
    Me.Label25_.AutoSize = True
    Me.Label25_.Location = New System.Drawing.Point(73, 81)
    Me.Label25_.Name = "Label25_"
    Me.Label25_.Size = New System.Drawing.Size(36, 16)
    Me.Label25_.TabIndex = 4
    Me.Label25_.Text = "Filter"
    '
    'ComboBox_RepeaterFind
    '
    Me.ComboBox_RepeaterFind.FormattingEnabled = True
    Me.ComboBox_RepeaterFind.Location = New System.Drawing.Point(127, 39)
    Me.ComboBox_RepeaterFind.Name = "ComboBox_RepeaterFind"
    Me.ComboBox_RepeaterFind.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_RepeaterFind.TabIndex = 1
    '
    'label7
    '
    Me.label7.AutoSize = True
    Me.label7.Location = New System.Drawing.Point(23, 42)
    Me.label7.Name = "label7"
    Me.label7.Size = New System.Drawing.Size(88, 16)
    Me.label7.TabIndex = 0
    Me.label7.Text = "Repeater Find"
    '
    'tabPage_BroadcastScreen
    '
    Me.tabPage_BroadcastScreen.AutoScroll = True
    Me.tabPage_BroadcastScreen.Controls.Add(Me.groupBox23)
    Me.tabPage_BroadcastScreen.Controls.Add(Me.groupBox21)
    Me.tabPage_BroadcastScreen.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_BroadcastScreen.Name = "tabPage_BroadcastScreen"
    Me.tabPage_BroadcastScreen.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_BroadcastScreen.TabIndex = 13
    Me.tabPage_BroadcastScreen.Text = "Broadcast Screen"
    Me.tabPage_BroadcastScreen.UseVisualStyleBackColor = True
    '
    'groupBox23
    '
    Me.groupBox23.Controls.Add(Me.Button7)
    Me.groupBox23.Controls.Add(Me.Button8)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand9)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand8)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand7)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand6)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand5)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand4)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand3)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand2)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand1)
    Me.groupBox23.Controls.Add(Me.CheckBox_BcsBand0)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand7)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand9)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand8)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand6)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand5)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand4)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand3)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand2)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand1)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand9)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand8)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand7)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand6)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand5)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand4)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand3)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand2)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand1)
    Me.groupBox23.Controls.Add(Me.label80)
    Me.groupBox23.Controls.Add(Me.label79)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsUpperBand0)
    Me.groupBox23.Controls.Add(Me.TextBox_BcsLowerBand0)
    Me.groupBox23.Location = New System.Drawing.Point(353, 8)
    Me.groupBox23.Name = "groupBox23"
    Me.groupBox23.Size = New System.Drawing.Size(327, 454)
    Me.groupBox23.TabIndex = 1
    Me.groupBox23.TabStop = False
    Me.groupBox23.Text = "Custom Band Range"
    '
    'Button7
    '
    Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button7.Location = New System.Drawing.Point(177, 401)
    Me.Button7.Name = "Button7"
    Me.Button7.Size = New System.Drawing.Size(126, 28)
    Me.Button7.TabIndex = 21
    Me.Button7.Text = "Uncheck All"
    Me.Button7.UseVisualStyleBackColor = True
    '
    'Button8
    '
    Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button8.Location = New System.Drawing.Point(23, 401)
    Me.Button8.Name = "Button8"
    Me.Button8.Size = New System.Drawing.Size(126, 28)
    Me.Button8.TabIndex = 20
    Me.Button8.Text = "Check All"
    Me.Button8.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand9
    '
    Me.CheckBox_BcsBand9.AutoSize = True
    Me.CheckBox_BcsBand9.Location = New System.Drawing.Point(24, 362)
    Me.CheckBox_BcsBand9.Name = "CheckBox_BcsBand9"
    Me.CheckBox_BcsBand9.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand9.TabIndex = 29
    Me.CheckBox_BcsBand9.Text = "Band 9"
    Me.CheckBox_BcsBand9.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand8
    '
    Me.CheckBox_BcsBand8.AutoSize = True
    Me.CheckBox_BcsBand8.Location = New System.Drawing.Point(24, 327)
    Me.CheckBox_BcsBand8.Name = "CheckBox_BcsBand8"
    Me.CheckBox_BcsBand8.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand8.TabIndex = 26
    Me.CheckBox_BcsBand8.Text = "Band 8"
    Me.CheckBox_BcsBand8.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand7
    '
    Me.CheckBox_BcsBand7.AutoSize = True
    Me.CheckBox_BcsBand7.Location = New System.Drawing.Point(24, 292)
    Me.CheckBox_BcsBand7.Name = "CheckBox_BcsBand7"
    Me.CheckBox_BcsBand7.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand7.TabIndex = 23
    Me.CheckBox_BcsBand7.Text = "Band 7"
    Me.CheckBox_BcsBand7.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand6
    '
    Me.CheckBox_BcsBand6.AutoSize = True
    Me.CheckBox_BcsBand6.Location = New System.Drawing.Point(24, 257)
    Me.CheckBox_BcsBand6.Name = "CheckBox_BcsBand6"
    Me.CheckBox_BcsBand6.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand6.TabIndex = 20
    Me.CheckBox_BcsBand6.Text = "Band 6"
    Me.CheckBox_BcsBand6.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand5
    '
    Me.CheckBox_BcsBand5.AutoSize = True
    Me.CheckBox_BcsBand5.Location = New System.Drawing.Point(24, 222)
    Me.CheckBox_BcsBand5.Name = "CheckBox_BcsBand5"
    Me.CheckBox_BcsBand5.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand5.TabIndex = 17
    Me.CheckBox_BcsBand5.Text = "Band 5"
    Me.CheckBox_BcsBand5.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand4
    '
    Me.CheckBox_BcsBand4.AutoSize = True
    Me.CheckBox_BcsBand4.Location = New System.Drawing.Point(24, 187)
    Me.CheckBox_BcsBand4.Name = "CheckBox_BcsBand4"
    Me.CheckBox_BcsBand4.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand4.TabIndex = 14
    Me.CheckBox_BcsBand4.Text = "Band 4"
    Me.CheckBox_BcsBand4.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand3
    '
    Me.CheckBox_BcsBand3.AutoSize = True
    Me.CheckBox_BcsBand3.Location = New System.Drawing.Point(24, 152)
    Me.CheckBox_BcsBand3.Name = "CheckBox_BcsBand3"
    Me.CheckBox_BcsBand3.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand3.TabIndex = 11
    Me.CheckBox_BcsBand3.Text = "Band 3"
    Me.CheckBox_BcsBand3.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand2
    '
    Me.CheckBox_BcsBand2.AutoSize = True
    Me.CheckBox_BcsBand2.Location = New System.Drawing.Point(24, 117)
    Me.CheckBox_BcsBand2.Name = "CheckBox_BcsBand2"
    Me.CheckBox_BcsBand2.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand2.TabIndex = 8
    Me.CheckBox_BcsBand2.Text = "Band 2"
    Me.CheckBox_BcsBand2.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand1
    '
    Me.CheckBox_BcsBand1.AutoSize = True
    Me.CheckBox_BcsBand1.Location = New System.Drawing.Point(24, 82)
    Me.CheckBox_BcsBand1.Name = "CheckBox_BcsBand1"
    Me.CheckBox_BcsBand1.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand1.TabIndex = 5
    Me.CheckBox_BcsBand1.Text = "Band 1"
    Me.CheckBox_BcsBand1.UseVisualStyleBackColor = True
    '
    'CheckBox_BcsBand0
    '
    Me.CheckBox_BcsBand0.AutoSize = True
    Me.CheckBox_BcsBand0.Location = New System.Drawing.Point(24, 47)
    Me.CheckBox_BcsBand0.Name = "CheckBox_BcsBand0"
    Me.CheckBox_BcsBand0.Size = New System.Drawing.Size(67, 20)
    Me.CheckBox_BcsBand0.TabIndex = 2
    Me.CheckBox_BcsBand0.Text = "Band 0"
    Me.CheckBox_BcsBand0.UseVisualStyleBackColor = True
    '
    'TextBox_BcsUpperBand7
    '
    Me.TextBox_BcsUpperBand7.Location = New System.Drawing.Point(208, 290)
    Me.TextBox_BcsUpperBand7.Name = "TextBox_BcsUpperBand7"
    Me.TextBox_BcsUpperBand7.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand7.TabIndex = 25
    '
    'TextBox_BcsUpperBand9
    '
    Me.TextBox_BcsUpperBand9.Location = New System.Drawing.Point(208, 360)
    Me.TextBox_BcsUpperBand9.Name = "TextBox_BcsUpperBand9"
    Me.TextBox_BcsUpperBand9.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand9.TabIndex = 31
    '
    'TextBox_BcsUpperBand8
    '
    Me.TextBox_BcsUpperBand8.Location = New System.Drawing.Point(208, 325)
    Me.TextBox_BcsUpperBand8.Name = "TextBox_BcsUpperBand8"
    Me.TextBox_BcsUpperBand8.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand8.TabIndex = 28
    '
    'TextBox_BcsUpperBand6
    '
    Me.TextBox_BcsUpperBand6.Location = New System.Drawing.Point(208, 255)
    Me.TextBox_BcsUpperBand6.Name = "TextBox_BcsUpperBand6"
    Me.TextBox_BcsUpperBand6.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand6.TabIndex = 22
    '
    'TextBox_BcsUpperBand5
    '
    Me.TextBox_BcsUpperBand5.Location = New System.Drawing.Point(208, 220)
    Me.TextBox_BcsUpperBand5.Name = "TextBox_BcsUpperBand5"
    Me.TextBox_BcsUpperBand5.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand5.TabIndex = 19
    '
    'TextBox_BcsUpperBand4
    '
    Me.TextBox_BcsUpperBand4.Location = New System.Drawing.Point(208, 185)
    Me.TextBox_BcsUpperBand4.Name = "TextBox_BcsUpperBand4"
    Me.TextBox_BcsUpperBand4.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand4.TabIndex = 16
    '
    'TextBox_BcsUpperBand3
    '
    Me.TextBox_BcsUpperBand3.Location = New System.Drawing.Point(208, 150)
    Me.TextBox_BcsUpperBand3.Name = "TextBox_BcsUpperBand3"
    Me.TextBox_BcsUpperBand3.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand3.TabIndex = 13
    '
    'TextBox_BcsUpperBand2
    '
    Me.TextBox_BcsUpperBand2.Location = New System.Drawing.Point(208, 115)
    Me.TextBox_BcsUpperBand2.Name = "TextBox_BcsUpperBand2"
    Me.TextBox_BcsUpperBand2.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand2.TabIndex = 10
    '
    'TextBox_BcsUpperBand1
    '
    Me.TextBox_BcsUpperBand1.Location = New System.Drawing.Point(208, 80)
    Me.TextBox_BcsUpperBand1.Name = "TextBox_BcsUpperBand1"
    Me.TextBox_BcsUpperBand1.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand1.TabIndex = 7
    '
    'TextBox_BcsLowerBand9
    '
    Me.TextBox_BcsLowerBand9.Location = New System.Drawing.Point(98, 360)
    Me.TextBox_BcsLowerBand9.Name = "TextBox_BcsLowerBand9"
    Me.TextBox_BcsLowerBand9.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand9.TabIndex = 30
    '
    'TextBox_BcsLowerBand8
    '
    Me.TextBox_BcsLowerBand8.Location = New System.Drawing.Point(98, 325)
    Me.TextBox_BcsLowerBand8.Name = "TextBox_BcsLowerBand8"
    Me.TextBox_BcsLowerBand8.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand8.TabIndex = 27
    '
    'TextBox_BcsLowerBand7
    '
    Me.TextBox_BcsLowerBand7.Location = New System.Drawing.Point(98, 290)
    Me.TextBox_BcsLowerBand7.Name = "TextBox_BcsLowerBand7"
    Me.TextBox_BcsLowerBand7.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand7.TabIndex = 24
    '
    'TextBox_BcsLowerBand6
    '
    Me.TextBox_BcsLowerBand6.Location = New System.Drawing.Point(98, 255)
    Me.TextBox_BcsLowerBand6.Name = "TextBox_BcsLowerBand6"
    Me.TextBox_BcsLowerBand6.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand6.TabIndex = 21
    '
    'TextBox_BcsLowerBand5
    '
    Me.TextBox_BcsLowerBand5.Location = New System.Drawing.Point(98, 220)
    Me.TextBox_BcsLowerBand5.Name = "TextBox_BcsLowerBand5"
    Me.TextBox_BcsLowerBand5.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand5.TabIndex = 18
    '
    'TextBox_BcsLowerBand4
    '
    Me.TextBox_BcsLowerBand4.Location = New System.Drawing.Point(98, 185)
    Me.TextBox_BcsLowerBand4.Name = "TextBox_BcsLowerBand4"
    Me.TextBox_BcsLowerBand4.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand4.TabIndex = 15
    '
    'TextBox_BcsLowerBand3
    '
    Me.TextBox_BcsLowerBand3.Location = New System.Drawing.Point(98, 150)
    Me.TextBox_BcsLowerBand3.Name = "TextBox_BcsLowerBand3"
    Me.TextBox_BcsLowerBand3.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand3.TabIndex = 12
    '
    'TextBox_BcsLowerBand2
    '
    Me.TextBox_BcsLowerBand2.Location = New System.Drawing.Point(98, 115)
    Me.TextBox_BcsLowerBand2.Name = "TextBox_BcsLowerBand2"
    Me.TextBox_BcsLowerBand2.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand2.TabIndex = 9
    '
    'TextBox_BcsLowerBand1
    '
    Me.TextBox_BcsLowerBand1.Location = New System.Drawing.Point(98, 80)
    Me.TextBox_BcsLowerBand1.Name = "TextBox_BcsLowerBand1"
    Me.TextBox_BcsLowerBand1.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand1.TabIndex = 6
    '
    'label80
    '
    Me.label80.AutoSize = True
    Me.label80.Location = New System.Drawing.Point(237, 25)
    Me.label80.Name = "label80"
    Me.label80.Size = New System.Drawing.Size(41, 16)
    Me.label80.TabIndex = 1
    Me.label80.Text = "Upper"
    '
    'label79
    '
    Me.label79.AutoSize = True
    Me.label79.Location = New System.Drawing.Point(127, 25)
    Me.label79.Name = "label79"
    Me.label79.Size = New System.Drawing.Size(41, 16)
    Me.label79.TabIndex = 0
    Me.label79.Text = "Lower"
    '
    'TextBox_BcsUpperBand0
    '
    Me.TextBox_BcsUpperBand0.Location = New System.Drawing.Point(208, 45)
    Me.TextBox_BcsUpperBand0.Name = "TextBox_BcsUpperBand0"
    Me.TextBox_BcsUpperBand0.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsUpperBand0.TabIndex = 4
    '
    'TextBox_BcsLowerBand0
    '
    Me.TextBox_BcsLowerBand0.Location = New System.Drawing.Point(98, 45)
    Me.TextBox_BcsLowerBand0.Name = "TextBox_BcsLowerBand0"
    Me.TextBox_BcsLowerBand0.Size = New System.Drawing.Size(100, 22)
    Me.TextBox_BcsLowerBand0.TabIndex = 3
    '
    'groupBox21
    '
    Me.groupBox21.Controls.Add(Me.Button9)
    Me.groupBox21.Controls.Add(Me.Button10)
    Me.groupBox21.Controls.Add(Me.checked_ListBroadcastScreen)
    Me.groupBox21.Location = New System.Drawing.Point(8, 8)
    Me.groupBox21.Name = "groupBox21"
    Me.groupBox21.Size = New System.Drawing.Size(327, 454)
    Me.groupBox21.TabIndex = 0
    Me.groupBox21.TabStop = False
    Me.groupBox21.Text = "Preset Broadcast"
    '
    'Button9
    '
    Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button9.Location = New System.Drawing.Point(177, 401)
    Me.Button9.Name = "Button9"
    Me.Button9.Size = New System.Drawing.Size(126, 28)
    Me.Button9.TabIndex = 23
    Me.Button9.Text = "Uncheck All"
    Me.Button9.UseVisualStyleBackColor = True
    '
    'Button10
    '
    Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button10.Location = New System.Drawing.Point(23, 401)
    Me.Button10.Name = "Button10"
    Me.Button10.Size = New System.Drawing.Size(126, 28)
    Me.Button10.TabIndex = 22
    Me.Button10.Text = "Check All"
    Me.Button10.UseVisualStyleBackColor = True
    '
    'checked_ListBroadcastScreen
    '
    Me.checked_ListBroadcastScreen.FormattingEnabled = True
    Me.checked_ListBroadcastScreen.Location = New System.Drawing.Point(3, 18)
    Me.checked_ListBroadcastScreen.Name = "checked_ListBroadcastScreen"
    Me.checked_ListBroadcastScreen.Size = New System.Drawing.Size(320, 361)
    Me.checked_ListBroadcastScreen.TabIndex = 0
    '
    'tabPage_CustomSearch
    '
    Me.tabPage_CustomSearch.AutoScroll = True
    Me.tabPage_CustomSearch.Controls.Add(Me.DGV_CustomSearch)
    Me.tabPage_CustomSearch.Controls.Add(Me.Button12)
    Me.tabPage_CustomSearch.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_CustomSearch.Name = "tabPage_CustomSearch"
    Me.tabPage_CustomSearch.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_CustomSearch.TabIndex = 8
    Me.tabPage_CustomSearch.Text = "Custom Search"
    Me.tabPage_CustomSearch.UseVisualStyleBackColor = True
    '
    'DGV_CustomSearch
    '
    Me.DGV_CustomSearch.AllowUserToAddRows = False
    Me.DGV_CustomSearch.AllowUserToDeleteRows = False
    Me.DGV_CustomSearch.AllowUserToResizeColumns = False
    Me.DGV_CustomSearch.AllowUserToResizeRows = False
    Me.DGV_CustomSearch.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DGV_CustomSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle68.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle68.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle68.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_CustomSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle68
    Me.DGV_CustomSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV_CustomSearch.GridColor = System.Drawing.SystemColors.Control
    Me.DGV_CustomSearch.Location = New System.Drawing.Point(8, 8)
    Me.DGV_CustomSearch.Name = "DGV_CustomSearch"
    Me.DGV_CustomSearch.RowHeadersWidth = 110
    Me.DGV_CustomSearch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DGV_CustomSearch.Size = New System.Drawing.Size(1428, 280)
    Me.DGV_CustomSearch.TabIndex = 2
    '
    'Button12
    '
    Me.Button12.Location = New System.Drawing.Point(40, 309)
    Me.Button12.Name = "Button12"
    Me.Button12.Size = New System.Drawing.Size(162, 28)
    Me.Button12.TabIndex = 25
    Me.Button12.Text = "Reset to Default Settings"
    Me.Button12.UseVisualStyleBackColor = True
    '
    'tabPage_CloseCall
    '
    Me.tabPage_CloseCall.AutoScroll = True
    Me.tabPage_CloseCall.Controls.Add(Me.combo_CloseCallMode)
    Me.tabPage_CloseCall.Controls.Add(Me.groupBox17)
    Me.tabPage_CloseCall.Controls.Add(Me.groupBox14)
    Me.tabPage_CloseCall.Controls.Add(Me.label10)
    Me.tabPage_CloseCall.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_CloseCall.Name = "tabPage_CloseCall"
    Me.tabPage_CloseCall.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_CloseCall.TabIndex = 7
    Me.tabPage_CloseCall.Text = "Close Call"
    Me.tabPage_CloseCall.UseVisualStyleBackColor = True
    '
    'combo_CloseCallMode
    '
    Me.combo_CloseCallMode.FormattingEnabled = True
    Me.combo_CloseCallMode.Location = New System.Drawing.Point(132, 29)
    Me.combo_CloseCallMode.Name = "combo_CloseCallMode"
    Me.combo_CloseCallMode.Size = New System.Drawing.Size(121, 24)
    Me.combo_CloseCallMode.TabIndex = 1
    '
    'groupBox17
    '
    Me.groupBox17.Controls.Add(Me.Button13)
    Me.groupBox17.Controls.Add(Me.Button14)
    Me.groupBox17.Controls.Add(Me.chkListBox_CloseCallBands)
    Me.groupBox17.Location = New System.Drawing.Point(355, 8)
    Me.groupBox17.Name = "groupBox17"
    Me.groupBox17.Size = New System.Drawing.Size(302, 353)
    Me.groupBox17.TabIndex = 2
    Me.groupBox17.TabStop = False
    Me.groupBox17.Text = "Close Call Bands"
    '
    'Button13
    '
    Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button13.Location = New System.Drawing.Point(165, 300)
    Me.Button13.Name = "Button13"
    Me.Button13.Size = New System.Drawing.Size(126, 28)
    Me.Button13.TabIndex = 25
    Me.Button13.Text = "Uncheck All"
    Me.Button13.UseVisualStyleBackColor = True
    '
    'Button14
    '
    Me.Button14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Button14.Location = New System.Drawing.Point(11, 300)
    Me.Button14.Name = "Button14"
    Me.Button14.Size = New System.Drawing.Size(126, 28)
    Me.Button14.TabIndex = 24
    Me.Button14.Text = "Check All"
    Me.Button14.UseVisualStyleBackColor = True
    '
    'chkListBox_CloseCallBands
    '
    Me.chkListBox_CloseCallBands.FormattingEnabled = True
    Me.chkListBox_CloseCallBands.Location = New System.Drawing.Point(3, 18)
    Me.chkListBox_CloseCallBands.Name = "chkListBox_CloseCallBands"
    Me.chkListBox_CloseCallBands.Size = New System.Drawing.Size(296, 259)
    Me.chkListBox_CloseCallBands.TabIndex = 0
    '
    'groupBox14
    '
    Me.groupBox14.Controls.Add(Me.combo_ClsoeCallAlertToneVolume)
    Me.groupBox14.Controls.Add(Me.combo_ClsoeCallAlertLightPatten)
    Me.groupBox14.Controls.Add(Me.combo_ClsoeCallAlertPauseTime)
    Me.groupBox14.Controls.Add(Me.combo_ClsoeCallAlertToneType)
    Me.groupBox14.Controls.Add(Me.combo_ClsoeCallAlertTLightColor)
    Me.groupBox14.Controls.Add(Me.label11)
    Me.groupBox14.Controls.Add(Me.label12)
    Me.groupBox14.Controls.Add(Me.label_PauseTime)
    Me.groupBox14.Controls.Add(Me.label14)
    Me.groupBox14.Controls.Add(Me.label13)
    Me.groupBox14.Location = New System.Drawing.Point(8, 82)
    Me.groupBox14.Name = "groupBox14"
    Me.groupBox14.Size = New System.Drawing.Size(326, 285)
    Me.groupBox14.TabIndex = 3
    Me.groupBox14.TabStop = False
    Me.groupBox14.Text = "Close Call Alert"
    '
    'combo_ClsoeCallAlertToneVolume
    '
    Me.combo_ClsoeCallAlertToneVolume.FormattingEnabled = True
    Me.combo_ClsoeCallAlertToneVolume.Location = New System.Drawing.Point(127, 73)
    Me.combo_ClsoeCallAlertToneVolume.Name = "combo_ClsoeCallAlertToneVolume"
    Me.combo_ClsoeCallAlertToneVolume.Size = New System.Drawing.Size(121, 24)
    Me.combo_ClsoeCallAlertToneVolume.TabIndex = 3
    '
    'combo_ClsoeCallAlertLightPatten
    '
    Me.combo_ClsoeCallAlertLightPatten.FormattingEnabled = True
    Me.combo_ClsoeCallAlertLightPatten.Location = New System.Drawing.Point(127, 159)
    Me.combo_ClsoeCallAlertLightPatten.Name = "combo_ClsoeCallAlertLightPatten"
    Me.combo_ClsoeCallAlertLightPatten.Size = New System.Drawing.Size(121, 24)
    Me.combo_ClsoeCallAlertLightPatten.TabIndex = 7
    '
    'combo_ClsoeCallAlertPauseTime
    '
    Me.combo_ClsoeCallAlertPauseTime.FormattingEnabled = True
    Me.combo_ClsoeCallAlertPauseTime.Location = New System.Drawing.Point(127, 201)
    Me.combo_ClsoeCallAlertPauseTime.Name = "combo_ClsoeCallAlertPauseTime"
    Me.combo_ClsoeCallAlertPauseTime.Size = New System.Drawing.Size(121, 24)
    Me.combo_ClsoeCallAlertPauseTime.TabIndex = 9
    '
    'combo_ClsoeCallAlertToneType
    '
    Me.combo_ClsoeCallAlertToneType.FormattingEnabled = True
    Me.combo_ClsoeCallAlertToneType.Location = New System.Drawing.Point(127, 29)
    Me.combo_ClsoeCallAlertToneType.Name = "combo_ClsoeCallAlertToneType"
    Me.combo_ClsoeCallAlertToneType.Size = New System.Drawing.Size(121, 24)
    Me.combo_ClsoeCallAlertToneType.TabIndex = 1
    '
    'combo_ClsoeCallAlertTLightColor
    '
    Me.combo_ClsoeCallAlertTLightColor.FormattingEnabled = True
    Me.combo_ClsoeCallAlertTLightColor.Location = New System.Drawing.Point(127, 116)
    Me.combo_ClsoeCallAlertTLightColor.Name = "combo_ClsoeCallAlertTLightColor"
    Me.combo_ClsoeCallAlertTLightColor.Size = New System.Drawing.Size(121, 24)
    Me.combo_ClsoeCallAlertTLightColor.TabIndex = 5
    '
    'label11
    '
    Me.label11.AutoSize = True
    Me.label11.Location = New System.Drawing.Point(50, 33)
    Me.label11.Name = "label11"
    Me.label11.Size = New System.Drawing.Size(65, 16)
    Me.label11.TabIndex = 0
    Me.label11.Text = "Tone Type"
    '
    'label12
    '
    Me.label12.AutoSize = True
    Me.label12.Location = New System.Drawing.Point(34, 76)
    Me.label12.Name = "label12"
    Me.label12.Size = New System.Drawing.Size(81, 16)
    Me.label12.TabIndex = 2
    Me.label12.Text = "Tone Volume"
    '
    'label_PauseTime
    '
    Me.label_PauseTime.AutoSize = True
    Me.label_PauseTime.Location = New System.Drawing.Point(39, 205)
    Me.label_PauseTime.Name = "label_PauseTime"
    Me.label_PauseTime.Size = New System.Drawing.Size(76, 16)
    Me.label_PauseTime.TabIndex = 8
    Me.label_PauseTime.Text = "Pause Time"
    '
    'label14
    '
    Me.label14.AutoSize = True
    Me.label14.Location = New System.Drawing.Point(34, 162)
    Me.label14.Name = "label14"
    Me.label14.Size = New System.Drawing.Size(81, 16)
    Me.label14.TabIndex = 6
    Me.label14.Text = "Light Pattern"
    '
    'label13
    '
    Me.label13.AutoSize = True
    Me.label13.Location = New System.Drawing.Point(46, 119)
    Me.label13.Name = "label13"
    Me.label13.Size = New System.Drawing.Size(69, 16)
    Me.label13.TabIndex = 4
    Me.label13.Text = "Light Color"
    '
    'label10
    '
    Me.label10.AutoSize = True
    Me.label10.Location = New System.Drawing.Point(21, 33)
    Me.label10.Name = "label10"
    Me.label10.Size = New System.Drawing.Size(102, 16)
    Me.label10.TabIndex = 0
    Me.label10.Text = "Close Call Mode"
    '
    'tabPage_WX
    '
    Me.tabPage_WX.AutoScroll = True
    Me.tabPage_WX.Controls.Add(Me.groupBox25)
    Me.tabPage_WX.Controls.Add(Me.groupBox24)
    Me.tabPage_WX.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_WX.Name = "tabPage_WX"
    Me.tabPage_WX.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage_WX.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_WX.TabIndex = 15
    Me.tabPage_WX.Text = "WX"
    Me.tabPage_WX.UseVisualStyleBackColor = True
    '
    'groupBox25
    '
    Me.groupBox25.Controls.Add(Me.TextBox_WxName4)
    Me.groupBox25.Controls.Add(Me.label37)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_3)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_8)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_4)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_7)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_2)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_6)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_5)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_1)
    Me.groupBox25.Controls.Add(Me.label38)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_5)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_1)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_2)
    Me.groupBox25.Controls.Add(Me.label55)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_4)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_6)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips4_3)
    Me.groupBox25.Controls.Add(Me.label56)
    Me.groupBox25.Controls.Add(Me.TextBox_WxName3)
    Me.groupBox25.Controls.Add(Me.label60)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_7)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_8)
    Me.groupBox25.Controls.Add(Me.label61)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_7)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips0_8)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_6)
    Me.groupBox25.Controls.Add(Me.label67)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_1)
    Me.groupBox25.Controls.Add(Me.label68)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_5)
    Me.groupBox25.Controls.Add(Me.label69)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_2)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_4)
    Me.groupBox25.Controls.Add(Me.TextBox_WxName0)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips3_3)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_3)
    Me.groupBox25.Controls.Add(Me.TextBox_WxName2)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_4)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_2)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_8)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_5)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_7)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_1)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_6)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_6)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_1)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_7)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_5)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips1_8)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_2)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_4)
    Me.groupBox25.Controls.Add(Me.TextBox_WxName1)
    Me.groupBox25.Controls.Add(Me.TextBox_WxFips2_3)
    Me.groupBox25.Location = New System.Drawing.Point(8, 188)
    Me.groupBox25.Name = "groupBox25"
    Me.groupBox25.Size = New System.Drawing.Size(663, 210)
    Me.groupBox25.TabIndex = 1
    Me.groupBox25.TabStop = False
    Me.groupBox25.Text = "SAME"
    '
    'TextBox_WxName4
    '
    Me.TextBox_WxName4.Location = New System.Drawing.Point(19, 160)
    Me.TextBox_WxName4.Name = "TextBox_WxName4"
    Me.TextBox_WxName4.Size = New System.Drawing.Size(159, 22)
    Me.TextBox_WxName4.TabIndex = 49
    '
    'label37
    '
    Me.label37.AutoSize = True
    Me.label37.Location = New System.Drawing.Point(22, 28)
    Me.label37.Name = "label37"
    Me.label37.Size = New System.Drawing.Size(41, 16)
    Me.label37.TabIndex = 0
    Me.label37.Text = "Name"
    '
    'TextBox_WxFips0_3
    '
    Me.TextBox_WxFips0_3.Location = New System.Drawing.Point(300, 48)
    Me.TextBox_WxFips0_3.Name = "TextBox_WxFips0_3"
    Me.TextBox_WxFips0_3.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_3.TabIndex = 12
    Me.TextBox_WxFips0_3.Text = "999999"
    '
    'TextBox_WxFips4_8
    '
    Me.TextBox_WxFips4_8.Location = New System.Drawing.Point(590, 160)
    Me.TextBox_WxFips4_8.Name = "TextBox_WxFips4_8"
    Me.TextBox_WxFips4_8.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_8.TabIndex = 57
    Me.TextBox_WxFips4_8.Text = "999999"
    '
    'TextBox_WxFips0_4
    '
    Me.TextBox_WxFips0_4.Location = New System.Drawing.Point(358, 48)
    Me.TextBox_WxFips0_4.Name = "TextBox_WxFips0_4"
    Me.TextBox_WxFips0_4.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_4.TabIndex = 13
    Me.TextBox_WxFips0_4.Text = "999999"
    '
    'TextBox_WxFips4_7
    '
    Me.TextBox_WxFips4_7.Location = New System.Drawing.Point(532, 160)
    Me.TextBox_WxFips4_7.Name = "TextBox_WxFips4_7"
    Me.TextBox_WxFips4_7.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_7.TabIndex = 56
    Me.TextBox_WxFips4_7.Text = "999999"
    '
    'TextBox_WxFips0_2
    '
    Me.TextBox_WxFips0_2.Location = New System.Drawing.Point(242, 48)
    Me.TextBox_WxFips0_2.Name = "TextBox_WxFips0_2"
    Me.TextBox_WxFips0_2.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_2.TabIndex = 11
    Me.TextBox_WxFips0_2.Text = "999999"
    '
    'TextBox_WxFips4_6
    '
    Me.TextBox_WxFips4_6.Location = New System.Drawing.Point(474, 160)
    Me.TextBox_WxFips4_6.Name = "TextBox_WxFips4_6"
    Me.TextBox_WxFips4_6.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_6.TabIndex = 55
    Me.TextBox_WxFips4_6.Text = "999999"
    '
    'TextBox_WxFips0_5
    '
    Me.TextBox_WxFips0_5.Location = New System.Drawing.Point(416, 48)
    Me.TextBox_WxFips0_5.Name = "TextBox_WxFips0_5"
    Me.TextBox_WxFips0_5.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_5.TabIndex = 14
    Me.TextBox_WxFips0_5.Text = "999999"
    '
    'TextBox_WxFips4_1
    '
    Me.TextBox_WxFips4_1.Location = New System.Drawing.Point(184, 160)
    Me.TextBox_WxFips4_1.Name = "TextBox_WxFips4_1"
    Me.TextBox_WxFips4_1.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_1.TabIndex = 50
    Me.TextBox_WxFips4_1.Text = "999999"
    '
    'label38
    '
    Me.label38.AutoSize = True
    Me.label38.Location = New System.Drawing.Point(186, 28)
    Me.label38.Name = "label38"
    Me.label38.Size = New System.Drawing.Size(47, 16)
    Me.label38.TabIndex = 1
    Me.label38.Text = "FIPS 1"
    '
    'TextBox_WxFips4_5
    '
    Me.TextBox_WxFips4_5.Location = New System.Drawing.Point(416, 160)
    Me.TextBox_WxFips4_5.Name = "TextBox_WxFips4_5"
    Me.TextBox_WxFips4_5.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_5.TabIndex = 54
    Me.TextBox_WxFips4_5.Text = "999999"
    '
    'TextBox_WxFips0_1
    '
    Me.TextBox_WxFips0_1.Location = New System.Drawing.Point(184, 48)
    Me.TextBox_WxFips0_1.Name = "TextBox_WxFips0_1"
    Me.TextBox_WxFips0_1.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_1.TabIndex = 10
    Me.TextBox_WxFips0_1.Text = "999999"
    '
    'TextBox_WxFips4_2
    '
    Me.TextBox_WxFips4_2.Location = New System.Drawing.Point(242, 160)
    Me.TextBox_WxFips4_2.Name = "TextBox_WxFips4_2"
    Me.TextBox_WxFips4_2.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_2.TabIndex = 51
    Me.TextBox_WxFips4_2.Text = "999999"
    '
    'label55
    '
    Me.label55.AutoSize = True
    Me.label55.Location = New System.Drawing.Point(242, 28)
    Me.label55.Name = "label55"
    Me.label55.Size = New System.Drawing.Size(47, 16)
    Me.label55.TabIndex = 2
    Me.label55.Text = "FIPS 2"
    '
    'TextBox_WxFips4_4
    '
    Me.TextBox_WxFips4_4.Location = New System.Drawing.Point(358, 160)
    Me.TextBox_WxFips4_4.Name = "TextBox_WxFips4_4"
    Me.TextBox_WxFips4_4.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_4.TabIndex = 53
    Me.TextBox_WxFips4_4.Text = "999999"
    '
    'TextBox_WxFips0_6
    '
    Me.TextBox_WxFips0_6.Location = New System.Drawing.Point(474, 48)
    Me.TextBox_WxFips0_6.Name = "TextBox_WxFips0_6"
    Me.TextBox_WxFips0_6.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_6.TabIndex = 15
    Me.TextBox_WxFips0_6.Text = "999999"
    '
    'TextBox_WxFips4_3
    '
    Me.TextBox_WxFips4_3.Location = New System.Drawing.Point(300, 160)
    Me.TextBox_WxFips4_3.Name = "TextBox_WxFips4_3"
    Me.TextBox_WxFips4_3.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips4_3.TabIndex = 52
    Me.TextBox_WxFips4_3.Text = "999999"
    '
    'label56
    '
    Me.label56.AutoSize = True
    Me.label56.Location = New System.Drawing.Point(300, 28)
    Me.label56.Name = "label56"
    Me.label56.Size = New System.Drawing.Size(47, 16)
    Me.label56.TabIndex = 3
    Me.label56.Text = "FIPS 3"
    '
    'TextBox_WxName3
    '
    Me.TextBox_WxName3.Location = New System.Drawing.Point(19, 132)
    Me.TextBox_WxName3.Name = "TextBox_WxName3"
    Me.TextBox_WxName3.Size = New System.Drawing.Size(159, 22)
    Me.TextBox_WxName3.TabIndex = 39
    '
    'label60
    '
    Me.label60.AutoSize = True
    Me.label60.Location = New System.Drawing.Point(358, 28)
    Me.label60.Name = "label60"
    Me.label60.Size = New System.Drawing.Size(47, 16)
    Me.label60.TabIndex = 4
    Me.label60.Text = "FIPS 4"
    '
    'TextBox_WxFips0_7
    '
    Me.TextBox_WxFips0_7.Location = New System.Drawing.Point(532, 48)
    Me.TextBox_WxFips0_7.Name = "TextBox_WxFips0_7"
    Me.TextBox_WxFips0_7.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_7.TabIndex = 16
    Me.TextBox_WxFips0_7.Text = "999999"
    '
    'TextBox_WxFips3_8
    '
    Me.TextBox_WxFips3_8.Location = New System.Drawing.Point(590, 132)
    Me.TextBox_WxFips3_8.Name = "TextBox_WxFips3_8"
    Me.TextBox_WxFips3_8.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_8.TabIndex = 47
    Me.TextBox_WxFips3_8.Text = "999999"
    '
    'label61
    '
    Me.label61.AutoSize = True
    Me.label61.Location = New System.Drawing.Point(416, 28)
    Me.label61.Name = "label61"
    Me.label61.Size = New System.Drawing.Size(47, 16)
    Me.label61.TabIndex = 5
    Me.label61.Text = "FIPS 5"
    '
    'TextBox_WxFips3_7
    '
    Me.TextBox_WxFips3_7.Location = New System.Drawing.Point(532, 132)
    Me.TextBox_WxFips3_7.Name = "TextBox_WxFips3_7"
    Me.TextBox_WxFips3_7.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_7.TabIndex = 46
    Me.TextBox_WxFips3_7.Text = "999999"
    '
    'TextBox_WxFips0_8
    '
    Me.TextBox_WxFips0_8.Location = New System.Drawing.Point(590, 48)
    Me.TextBox_WxFips0_8.Name = "TextBox_WxFips0_8"
    Me.TextBox_WxFips0_8.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips0_8.TabIndex = 17
    Me.TextBox_WxFips0_8.Text = "999999"
    '
    'TextBox_WxFips3_6
    '
    Me.TextBox_WxFips3_6.Location = New System.Drawing.Point(474, 132)
    Me.TextBox_WxFips3_6.Name = "TextBox_WxFips3_6"
    Me.TextBox_WxFips3_6.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_6.TabIndex = 45
    Me.TextBox_WxFips3_6.Text = "999999"
    '
    'label67
    '
    Me.label67.AutoSize = True
    Me.label67.Location = New System.Drawing.Point(474, 28)
    Me.label67.Name = "label67"
    Me.label67.Size = New System.Drawing.Size(47, 16)
    Me.label67.TabIndex = 6
    Me.label67.Text = "FIPS 6"
    '
    'TextBox_WxFips3_1
    '
    Me.TextBox_WxFips3_1.Location = New System.Drawing.Point(184, 132)
    Me.TextBox_WxFips3_1.Name = "TextBox_WxFips3_1"
    Me.TextBox_WxFips3_1.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_1.TabIndex = 40
    Me.TextBox_WxFips3_1.Text = "999999"
    '
    'label68
    '
    Me.label68.AutoSize = True
    Me.label68.Location = New System.Drawing.Point(532, 28)
    Me.label68.Name = "label68"
    Me.label68.Size = New System.Drawing.Size(47, 16)
    Me.label68.TabIndex = 7
    Me.label68.Text = "FIPS 7"
    '
    'TextBox_WxFips3_5
    '
    Me.TextBox_WxFips3_5.Location = New System.Drawing.Point(416, 132)
    Me.TextBox_WxFips3_5.Name = "TextBox_WxFips3_5"
    Me.TextBox_WxFips3_5.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_5.TabIndex = 44
    Me.TextBox_WxFips3_5.Text = "999999"
    '
    'label69
    '
    Me.label69.AutoSize = True
    Me.label69.Location = New System.Drawing.Point(590, 28)
    Me.label69.Name = "label69"
    Me.label69.Size = New System.Drawing.Size(47, 16)
    Me.label69.TabIndex = 8
    Me.label69.Text = "FIPS 8"
    '
    'TextBox_WxFips3_2
    '
    Me.TextBox_WxFips3_2.Location = New System.Drawing.Point(242, 132)
    Me.TextBox_WxFips3_2.Name = "TextBox_WxFips3_2"
    Me.TextBox_WxFips3_2.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_2.TabIndex = 41
    Me.TextBox_WxFips3_2.Text = "999999"
    '
    'TextBox_WxFips3_4
    '
    Me.TextBox_WxFips3_4.Location = New System.Drawing.Point(358, 132)
    Me.TextBox_WxFips3_4.Name = "TextBox_WxFips3_4"
    Me.TextBox_WxFips3_4.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_4.TabIndex = 43
    Me.TextBox_WxFips3_4.Text = "999999"
    '
    'TextBox_WxName0
    '
    Me.TextBox_WxName0.Location = New System.Drawing.Point(19, 48)
    Me.TextBox_WxName0.Name = "TextBox_WxName0"
    Me.TextBox_WxName0.Size = New System.Drawing.Size(159, 22)
    Me.TextBox_WxName0.TabIndex = 9
    '
    'TextBox_WxFips3_3
    '
    Me.TextBox_WxFips3_3.Location = New System.Drawing.Point(300, 132)
    Me.TextBox_WxFips3_3.Name = "TextBox_WxFips3_3"
    Me.TextBox_WxFips3_3.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips3_3.TabIndex = 42
    Me.TextBox_WxFips3_3.Text = "999999"
    '
    'TextBox_WxFips1_3
    '
    Me.TextBox_WxFips1_3.Location = New System.Drawing.Point(300, 76)
    Me.TextBox_WxFips1_3.Name = "TextBox_WxFips1_3"
    Me.TextBox_WxFips1_3.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_3.TabIndex = 22
    Me.TextBox_WxFips1_3.Text = "999999"
    '
    'TextBox_WxName2
    '
    Me.TextBox_WxName2.Location = New System.Drawing.Point(19, 104)
    Me.TextBox_WxName2.Name = "TextBox_WxName2"
    Me.TextBox_WxName2.Size = New System.Drawing.Size(159, 22)
    Me.TextBox_WxName2.TabIndex = 29
    '
    'TextBox_WxFips1_4
    '
    Me.TextBox_WxFips1_4.Location = New System.Drawing.Point(358, 76)
    Me.TextBox_WxFips1_4.Name = "TextBox_WxFips1_4"
    Me.TextBox_WxFips1_4.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_4.TabIndex = 23
    Me.TextBox_WxFips1_4.Text = "999999"
    '
    'TextBox_WxFips1_2
    '
    Me.TextBox_WxFips1_2.Location = New System.Drawing.Point(242, 76)
    Me.TextBox_WxFips1_2.Name = "TextBox_WxFips1_2"
    Me.TextBox_WxFips1_2.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_2.TabIndex = 21
    Me.TextBox_WxFips1_2.Text = "999999"
    '
    'TextBox_WxFips2_8
    '
    Me.TextBox_WxFips2_8.Location = New System.Drawing.Point(590, 104)
    Me.TextBox_WxFips2_8.Name = "TextBox_WxFips2_8"
    Me.TextBox_WxFips2_8.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_8.TabIndex = 37
    Me.TextBox_WxFips2_8.Text = "999999"
    '
    'TextBox_WxFips1_5
    '
    Me.TextBox_WxFips1_5.Location = New System.Drawing.Point(416, 76)
    Me.TextBox_WxFips1_5.Name = "TextBox_WxFips1_5"
    Me.TextBox_WxFips1_5.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_5.TabIndex = 24
    Me.TextBox_WxFips1_5.Text = "999999"
    '
    'TextBox_WxFips2_7
    '
    Me.TextBox_WxFips2_7.Location = New System.Drawing.Point(532, 104)
    Me.TextBox_WxFips2_7.Name = "TextBox_WxFips2_7"
    Me.TextBox_WxFips2_7.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_7.TabIndex = 36
    Me.TextBox_WxFips2_7.Text = "999999"
    '
    'TextBox_WxFips1_1
    '
    Me.TextBox_WxFips1_1.Location = New System.Drawing.Point(184, 76)
    Me.TextBox_WxFips1_1.Name = "TextBox_WxFips1_1"
    Me.TextBox_WxFips1_1.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_1.TabIndex = 20
    Me.TextBox_WxFips1_1.Text = "999999"
    '
    'TextBox_WxFips2_6
    '
    Me.TextBox_WxFips2_6.Location = New System.Drawing.Point(474, 104)
    Me.TextBox_WxFips2_6.Name = "TextBox_WxFips2_6"
    Me.TextBox_WxFips2_6.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_6.TabIndex = 35
    Me.TextBox_WxFips2_6.Text = "999999"
    '
    'TextBox_WxFips1_6
    '
    Me.TextBox_WxFips1_6.Location = New System.Drawing.Point(474, 76)
    Me.TextBox_WxFips1_6.Name = "TextBox_WxFips1_6"
    Me.TextBox_WxFips1_6.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_6.TabIndex = 25
    Me.TextBox_WxFips1_6.Text = "999999"
    '
    'TextBox_WxFips2_1
    '
    Me.TextBox_WxFips2_1.Location = New System.Drawing.Point(184, 104)
    Me.TextBox_WxFips2_1.Name = "TextBox_WxFips2_1"
    Me.TextBox_WxFips2_1.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_1.TabIndex = 30
    Me.TextBox_WxFips2_1.Text = "999999"
    '
    'TextBox_WxFips1_7
    '
    Me.TextBox_WxFips1_7.Location = New System.Drawing.Point(532, 76)
    Me.TextBox_WxFips1_7.Name = "TextBox_WxFips1_7"
    Me.TextBox_WxFips1_7.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_7.TabIndex = 26
    Me.TextBox_WxFips1_7.Text = "999999"
    '
    'TextBox_WxFips2_5
    '
    Me.TextBox_WxFips2_5.Location = New System.Drawing.Point(416, 104)
    Me.TextBox_WxFips2_5.Name = "TextBox_WxFips2_5"
    Me.TextBox_WxFips2_5.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_5.TabIndex = 34
    Me.TextBox_WxFips2_5.Text = "999999"
    '
    'TextBox_WxFips1_8
    '
    Me.TextBox_WxFips1_8.Location = New System.Drawing.Point(590, 76)
    Me.TextBox_WxFips1_8.Name = "TextBox_WxFips1_8"
    Me.TextBox_WxFips1_8.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips1_8.TabIndex = 27
    Me.TextBox_WxFips1_8.Text = "999999"
    '
    'TextBox_WxFips2_2
    '
    Me.TextBox_WxFips2_2.Location = New System.Drawing.Point(242, 104)
    Me.TextBox_WxFips2_2.Name = "TextBox_WxFips2_2"
    Me.TextBox_WxFips2_2.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_2.TabIndex = 31
    Me.TextBox_WxFips2_2.Text = "999999"
    '
    'TextBox_WxFips2_4
    '
    Me.TextBox_WxFips2_4.Location = New System.Drawing.Point(358, 104)
    Me.TextBox_WxFips2_4.Name = "TextBox_WxFips2_4"
    Me.TextBox_WxFips2_4.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_4.TabIndex = 33
    Me.TextBox_WxFips2_4.Text = "999999"
    '
    'TextBox_WxName1
    '
    Me.TextBox_WxName1.Location = New System.Drawing.Point(19, 76)
    Me.TextBox_WxName1.Name = "TextBox_WxName1"
    Me.TextBox_WxName1.Size = New System.Drawing.Size(159, 22)
    Me.TextBox_WxName1.TabIndex = 19
    '
    'TextBox_WxFips2_3
    '
    Me.TextBox_WxFips2_3.Location = New System.Drawing.Point(300, 104)
    Me.TextBox_WxFips2_3.Name = "TextBox_WxFips2_3"
    Me.TextBox_WxFips2_3.Size = New System.Drawing.Size(55, 22)
    Me.TextBox_WxFips2_3.TabIndex = 32
    Me.TextBox_WxFips2_3.Text = "999999"
    '
    'groupBox24
    '
    Me.groupBox24.Controls.Add(Me.ComboBox_WxAAgc)
    Me.groupBox24.Controls.Add(Me.label35)
    Me.groupBox24.Controls.Add(Me.ComboBox_WxDelay)
    Me.groupBox24.Controls.Add(Me.label33)
    Me.groupBox24.Controls.Add(Me.ComboBox_WxAtt)
    Me.groupBox24.Controls.Add(Me.label34)
    Me.groupBox24.Controls.Add(Me.ComboBox_WxPriority)
    Me.groupBox24.Controls.Add(Me.label36)
    Me.groupBox24.Location = New System.Drawing.Point(8, 8)
    Me.groupBox24.Name = "groupBox24"
    Me.groupBox24.Size = New System.Drawing.Size(663, 159)
    Me.groupBox24.TabIndex = 0
    Me.groupBox24.TabStop = False
    Me.groupBox24.Text = "Options"
    '
    'ComboBox_WxAAgc
    '
    Me.ComboBox_WxAAgc.FormattingEnabled = True
    Me.ComboBox_WxAAgc.Location = New System.Drawing.Point(111, 117)
    Me.ComboBox_WxAAgc.Name = "ComboBox_WxAAgc"
    Me.ComboBox_WxAAgc.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_WxAAgc.TabIndex = 9
    '
    'label35
    '
    Me.label35.AutoSize = True
    Me.label35.Location = New System.Drawing.Point(28, 27)
    Me.label35.Name = "label35"
    Me.label35.Size = New System.Drawing.Size(72, 16)
    Me.label35.TabIndex = 4
    Me.label35.Text = "WX Priority"
    '
    'ComboBox_WxDelay
    '
    Me.ComboBox_WxDelay.FormattingEnabled = True
    Me.ComboBox_WxDelay.Location = New System.Drawing.Point(111, 86)
    Me.ComboBox_WxDelay.Name = "ComboBox_WxDelay"
    Me.ComboBox_WxDelay.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_WxDelay.TabIndex = 8
    '
    'label33
    '
    Me.label33.AutoSize = True
    Me.label33.Location = New System.Drawing.Point(33, 58)
    Me.label33.Name = "label33"
    Me.label33.Size = New System.Drawing.Size(67, 16)
    Me.label33.TabIndex = 1
    Me.label33.Text = "Attenuator"
    '
    'ComboBox_WxAtt
    '
    Me.ComboBox_WxAtt.FormattingEnabled = True
    Me.ComboBox_WxAtt.Location = New System.Drawing.Point(111, 55)
    Me.ComboBox_WxAtt.Name = "ComboBox_WxAtt"
    Me.ComboBox_WxAtt.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_WxAtt.TabIndex = 7
    '
    'label34
    '
    Me.label34.AutoSize = True
    Me.label34.Location = New System.Drawing.Point(60, 89)
    Me.label34.Name = "label34"
    Me.label34.Size = New System.Drawing.Size(40, 16)
    Me.label34.TabIndex = 2
    Me.label34.Text = "Delay"
    '
    'ComboBox_WxPriority
    '
    Me.ComboBox_WxPriority.FormattingEnabled = True
    Me.ComboBox_WxPriority.Location = New System.Drawing.Point(111, 24)
    Me.ComboBox_WxPriority.Name = "ComboBox_WxPriority"
    Me.ComboBox_WxPriority.Size = New System.Drawing.Size(121, 24)
    Me.ComboBox_WxPriority.TabIndex = 6
    '
    'label36
    '
    Me.label36.AutoSize = True
    Me.label36.Location = New System.Drawing.Point(22, 120)
    Me.label36.Name = "label36"
    Me.label36.Size = New System.Drawing.Size(78, 16)
    Me.label36.TabIndex = 5
    Me.label36.Text = "Analog AGC"
    '
    'tabPage_ToneOut
    '
    Me.tabPage_ToneOut.AutoScroll = True
    Me.tabPage_ToneOut.Controls.Add(Me.Button16)
    Me.tabPage_ToneOut.Controls.Add(Me.DGV_ToneOut)
    Me.tabPage_ToneOut.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_ToneOut.Name = "tabPage_ToneOut"
    Me.tabPage_ToneOut.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_ToneOut.TabIndex = 11
    Me.tabPage_ToneOut.Text = "Tone Out"
    Me.tabPage_ToneOut.UseVisualStyleBackColor = True
    '
    'Button16
    '
    Me.Button16.Location = New System.Drawing.Point(283, 537)
    Me.Button16.Name = "Button16"
    Me.Button16.Size = New System.Drawing.Size(162, 28)
    Me.Button16.TabIndex = 26
    Me.Button16.Text = "Reset to Default Settings"
    Me.Button16.UseVisualStyleBackColor = True
    '
    'DGV_ToneOut
    '
    Me.DGV_ToneOut.AllowUserToAddRows = False
    Me.DGV_ToneOut.AllowUserToDeleteRows = False
    Me.DGV_ToneOut.AllowUserToResizeColumns = False
    Me.DGV_ToneOut.AllowUserToResizeRows = False
    Me.DGV_ToneOut.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DGV_ToneOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle69.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle69.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle69.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle69.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle69.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_ToneOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle69
    Me.DGV_ToneOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV_ToneOut.GridColor = System.Drawing.SystemColors.Control
    Me.DGV_ToneOut.Location = New System.Drawing.Point(8, 8)
    Me.DGV_ToneOut.Name = "DGV_ToneOut"
    DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.ControlLight
    DataGridViewCellStyle70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_ToneOut.RowHeadersDefaultCellStyle = DataGridViewCellStyle70
    Me.DGV_ToneOut.RowHeadersWidth = 90
    Me.DGV_ToneOut.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DGV_ToneOut.Size = New System.Drawing.Size(1257, 523)
    Me.DGV_ToneOut.TabIndex = 3
    '
    'tabPage_Waterfall
    '
    Me.tabPage_Waterfall.AutoScroll = True
    Me.tabPage_Waterfall.Controls.Add(Me.groupBox32)
    Me.tabPage_Waterfall.Controls.Add(Me.groupBox30)
    Me.tabPage_Waterfall.Controls.Add(Me.groupBox22)
    Me.tabPage_Waterfall.Controls.Add(Me.groupBox31)
    Me.tabPage_Waterfall.Controls.Add(Me.GroupBox26)
    Me.tabPage_Waterfall.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_Waterfall.Name = "tabPage_Waterfall"
    Me.tabPage_Waterfall.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_Waterfall.TabIndex = 16
    Me.tabPage_Waterfall.Text = "Waterfall"
    Me.tabPage_Waterfall.UseVisualStyleBackColor = True
    '
    'groupBox32
    '
    Me.groupBox32.Controls.Add(Me.label85)
    Me.groupBox32.Controls.Add(Me.label86)
    Me.groupBox32.Controls.Add(Me.comboBox_swfMarkerPosition)
    Me.groupBox32.Controls.Add(Me.comboBox_swfMarkerWidth)
    Me.groupBox32.Location = New System.Drawing.Point(368, 290)
    Me.groupBox32.Name = "groupBox32"
    Me.groupBox32.Size = New System.Drawing.Size(292, 134)
    Me.groupBox32.TabIndex = 9
    Me.groupBox32.TabStop = False
    Me.groupBox32.Text = "Marker"
    '
    'label85
    '
    Me.label85.AutoSize = True
    Me.label85.Location = New System.Drawing.Point(26, 76)
    Me.label85.Name = "label85"
    Me.label85.Size = New System.Drawing.Size(41, 16)
    Me.label85.TabIndex = 2
    Me.label85.Text = "Width"
    '
    'label86
    '
    Me.label86.AutoSize = True
    Me.label86.Location = New System.Drawing.Point(13, 28)
    Me.label86.Name = "label86"
    Me.label86.Size = New System.Drawing.Size(54, 16)
    Me.label86.TabIndex = 0
    Me.label86.Text = "Position"
    '
    'comboBox_swfMarkerPosition
    '
    Me.comboBox_swfMarkerPosition.FormattingEnabled = True
    Me.comboBox_swfMarkerPosition.Location = New System.Drawing.Point(80, 29)
    Me.comboBox_swfMarkerPosition.Name = "comboBox_swfMarkerPosition"
    Me.comboBox_swfMarkerPosition.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swfMarkerPosition.TabIndex = 1
    Me.comboBox_swfMarkerPosition.Text = "Fixed in Center Screen"
    '
    'comboBox_swfMarkerWidth
    '
    Me.comboBox_swfMarkerWidth.FormattingEnabled = True
    Me.comboBox_swfMarkerWidth.Location = New System.Drawing.Point(80, 73)
    Me.comboBox_swfMarkerWidth.Name = "comboBox_swfMarkerWidth"
    Me.comboBox_swfMarkerWidth.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swfMarkerWidth.TabIndex = 3
    '
    'groupBox30
    '
    Me.groupBox30.Controls.Add(Me.label73)
    Me.groupBox30.Controls.Add(Me.Label63)
    Me.groupBox30.Controls.Add(Me.Label64)
    Me.groupBox30.Controls.Add(Me.Label70)
    Me.groupBox30.Controls.Add(Me.Label71)
    Me.groupBox30.Controls.Add(Me.textBox_swfFrequency)
    Me.groupBox30.Controls.Add(Me.comboBox_swfModulation)
    Me.groupBox30.Controls.Add(Me.comboBox_swfStep)
    Me.groupBox30.Controls.Add(Me.comboBox_swfSpan)
    Me.groupBox30.Location = New System.Drawing.Point(8, 8)
    Me.groupBox30.Name = "groupBox30"
    Me.groupBox30.Size = New System.Drawing.Size(339, 261)
    Me.groupBox30.TabIndex = 5
    Me.groupBox30.TabStop = False
    Me.groupBox30.Text = "Current"
    '
    'label73
    '
    Me.label73.AutoSize = True
    Me.label73.Location = New System.Drawing.Point(66, 161)
    Me.label73.Name = "label73"
    Me.label73.Size = New System.Drawing.Size(220, 32)
    Me.label73.TabIndex = 8
    Me.label73.Text = "If SPAN is selected above 2.88MHz, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use HOLD to listen Audio."
    '
    'Label63
    '
    Me.Label63.AutoSize = True
    Me.Label63.Location = New System.Drawing.Point(26, 28)
    Me.Label63.Name = "Label63"
    Me.Label63.Size = New System.Drawing.Size(110, 16)
    Me.Label63.TabIndex = 0
    Me.Label63.Text = "Center Frequency"
    '
    'Label64
    '
    Me.Label64.AutoSize = True
    Me.Label64.Location = New System.Drawing.Point(66, 64)
    Me.Label64.Name = "Label64"
    Me.Label64.Size = New System.Drawing.Size(70, 16)
    Me.Label64.TabIndex = 2
    Me.Label64.Text = "Modulation"
    '
    'Label70
    '
    Me.Label70.AutoSize = True
    Me.Label70.Location = New System.Drawing.Point(102, 94)
    Me.Label70.Name = "Label70"
    Me.Label70.Size = New System.Drawing.Size(34, 16)
    Me.Label70.TabIndex = 4
    Me.Label70.Text = "Step"
    '
    'Label71
    '
    Me.Label71.AutoSize = True
    Me.Label71.Location = New System.Drawing.Point(99, 128)
    Me.Label71.Name = "Label71"
    Me.Label71.Size = New System.Drawing.Size(37, 16)
    Me.Label71.TabIndex = 6
    Me.Label71.Text = "Span"
    '
    'textBox_swfFrequency
    '
    Me.textBox_swfFrequency.Location = New System.Drawing.Point(146, 29)
    Me.textBox_swfFrequency.Name = "textBox_swfFrequency"
    Me.textBox_swfFrequency.Size = New System.Drawing.Size(121, 22)
    Me.textBox_swfFrequency.TabIndex = 1
    Me.textBox_swfFrequency.Text = "1300.000000"
    '
    'comboBox_swfModulation
    '
    Me.comboBox_swfModulation.FormattingEnabled = True
    Me.comboBox_swfModulation.Location = New System.Drawing.Point(146, 59)
    Me.comboBox_swfModulation.Name = "comboBox_swfModulation"
    Me.comboBox_swfModulation.Size = New System.Drawing.Size(121, 24)
    Me.comboBox_swfModulation.TabIndex = 3
    '
    'comboBox_swfStep
    '
    Me.comboBox_swfStep.FormattingEnabled = True
    Me.comboBox_swfStep.Location = New System.Drawing.Point(146, 91)
    Me.comboBox_swfStep.Name = "comboBox_swfStep"
    Me.comboBox_swfStep.Size = New System.Drawing.Size(121, 24)
    Me.comboBox_swfStep.TabIndex = 5
    '
    'comboBox_swfSpan
    '
    Me.comboBox_swfSpan.FormattingEnabled = True
    Me.comboBox_swfSpan.Location = New System.Drawing.Point(146, 123)
    Me.comboBox_swfSpan.Name = "comboBox_swfSpan"
    Me.comboBox_swfSpan.Size = New System.Drawing.Size(121, 24)
    Me.comboBox_swfSpan.TabIndex = 7
    '
    'groupBox22
    '
    Me.groupBox22.Controls.Add(Me.comboBox_swfRF_Gain)
    Me.groupBox22.Controls.Add(Me.label74)
    Me.groupBox22.Controls.Add(Me.button_swfColors)
    Me.groupBox22.Location = New System.Drawing.Point(7, 290)
    Me.groupBox22.Name = "groupBox22"
    Me.groupBox22.Size = New System.Drawing.Size(339, 136)
    Me.groupBox22.TabIndex = 6
    Me.groupBox22.TabStop = False
    Me.groupBox22.Text = "Other"
    '
    'comboBox_swfRF_Gain
    '
    Me.comboBox_swfRF_Gain.FormattingEnabled = True
    Me.comboBox_swfRF_Gain.Location = New System.Drawing.Point(146, 33)
    Me.comboBox_swfRF_Gain.Name = "comboBox_swfRF_Gain"
    Me.comboBox_swfRF_Gain.Size = New System.Drawing.Size(121, 24)
    Me.comboBox_swfRF_Gain.TabIndex = 1
    '
    'label74
    '
    Me.label74.AutoSize = True
    Me.label74.Location = New System.Drawing.Point(81, 36)
    Me.label74.Name = "label74"
    Me.label74.Size = New System.Drawing.Size(55, 16)
    Me.label74.TabIndex = 0
    Me.label74.Text = "RF Gain"
    '
    'button_swfColors
    '
    Me.button_swfColors.Location = New System.Drawing.Point(84, 85)
    Me.button_swfColors.Name = "button_swfColors"
    Me.button_swfColors.Size = New System.Drawing.Size(184, 28)
    Me.button_swfColors.TabIndex = 2
    Me.button_swfColors.Text = "Edit Color Settings"
    Me.button_swfColors.UseVisualStyleBackColor = True
    '
    'groupBox31
    '
    Me.groupBox31.Controls.Add(Me.label78)
    Me.groupBox31.Controls.Add(Me.label81)
    Me.groupBox31.Controls.Add(Me.comboBox_swfMaxHold)
    Me.groupBox31.Controls.Add(Me.comboBox_swfMaxHoldTime)
    Me.groupBox31.Location = New System.Drawing.Point(368, 147)
    Me.groupBox31.Name = "groupBox31"
    Me.groupBox31.Size = New System.Drawing.Size(292, 122)
    Me.groupBox31.TabIndex = 8
    Me.groupBox31.TabStop = False
    Me.groupBox31.Text = "Max Hold"
    '
    'label78
    '
    Me.label78.AutoSize = True
    Me.label78.Location = New System.Drawing.Point(32, 76)
    Me.label78.Name = "label78"
    Me.label78.Size = New System.Drawing.Size(35, 16)
    Me.label78.TabIndex = 2
    Me.label78.Text = "Time"
    '
    'label81
    '
    Me.label81.AutoSize = True
    Me.label81.Location = New System.Drawing.Point(23, 28)
    Me.label81.Name = "label81"
    Me.label81.Size = New System.Drawing.Size(44, 16)
    Me.label81.TabIndex = 0
    Me.label81.Text = "On/Off"
    '
    'comboBox_swfMaxHold
    '
    Me.comboBox_swfMaxHold.FormattingEnabled = True
    Me.comboBox_swfMaxHold.Location = New System.Drawing.Point(80, 29)
    Me.comboBox_swfMaxHold.Name = "comboBox_swfMaxHold"
    Me.comboBox_swfMaxHold.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swfMaxHold.TabIndex = 1
    '
    'comboBox_swfMaxHoldTime
    '
    Me.comboBox_swfMaxHoldTime.FormattingEnabled = True
    Me.comboBox_swfMaxHoldTime.Location = New System.Drawing.Point(80, 73)
    Me.comboBox_swfMaxHoldTime.Name = "comboBox_swfMaxHoldTime"
    Me.comboBox_swfMaxHoldTime.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swfMaxHoldTime.TabIndex = 3
    '
    'GroupBox26
    '
    Me.GroupBox26.Controls.Add(Me.label72)
    Me.GroupBox26.Controls.Add(Me.Label75)
    Me.GroupBox26.Controls.Add(Me.comboBox_swf_fftDisp)
    Me.GroupBox26.Controls.Add(Me.comboBox_swf_fftType)
    Me.GroupBox26.Location = New System.Drawing.Point(368, 10)
    Me.GroupBox26.Name = "GroupBox26"
    Me.GroupBox26.Size = New System.Drawing.Size(292, 119)
    Me.GroupBox26.TabIndex = 7
    Me.GroupBox26.TabStop = False
    Me.GroupBox26.Text = "Signal (FFT)"
    '
    'label72
    '
    Me.label72.AutoSize = True
    Me.label72.Location = New System.Drawing.Point(33, 76)
    Me.label72.Name = "label72"
    Me.label72.Size = New System.Drawing.Size(34, 16)
    Me.label72.TabIndex = 2
    Me.label72.Text = "Type"
    '
    'Label75
    '
    Me.Label75.AutoSize = True
    Me.Label75.Location = New System.Drawing.Point(17, 28)
    Me.Label75.Name = "Label75"
    Me.Label75.Size = New System.Drawing.Size(50, 16)
    Me.Label75.TabIndex = 0
    Me.Label75.Text = "Display"
    '
    'comboBox_swf_fftDisp
    '
    Me.comboBox_swf_fftDisp.FormattingEnabled = True
    Me.comboBox_swf_fftDisp.Location = New System.Drawing.Point(80, 29)
    Me.comboBox_swf_fftDisp.Name = "comboBox_swf_fftDisp"
    Me.comboBox_swf_fftDisp.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swf_fftDisp.TabIndex = 1
    '
    'comboBox_swf_fftType
    '
    Me.comboBox_swf_fftType.FormattingEnabled = True
    Me.comboBox_swf_fftType.Location = New System.Drawing.Point(80, 73)
    Me.comboBox_swf_fftType.Name = "comboBox_swf_fftType"
    Me.comboBox_swf_fftType.Size = New System.Drawing.Size(174, 24)
    Me.comboBox_swf_fftType.TabIndex = 3
    '
    'tabPage_WF_Custom
    '
    Me.tabPage_WF_Custom.AutoScroll = True
    Me.tabPage_WF_Custom.Controls.Add(Me.Button15)
    Me.tabPage_WF_Custom.Controls.Add(Me.DGV_CustomWF)
    Me.tabPage_WF_Custom.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_WF_Custom.Name = "tabPage_WF_Custom"
    Me.tabPage_WF_Custom.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_WF_Custom.TabIndex = 17
    Me.tabPage_WF_Custom.Text = "Custom WF"
    Me.tabPage_WF_Custom.UseVisualStyleBackColor = True
    '
    'Button15
    '
    Me.Button15.Location = New System.Drawing.Point(40, 888)
    Me.Button15.Name = "Button15"
    Me.Button15.Size = New System.Drawing.Size(162, 28)
    Me.Button15.TabIndex = 1
    Me.Button15.Text = "Reset to Default Settings"
    Me.Button15.UseVisualStyleBackColor = True
    '
    'DGV_CustomWF
    '
    Me.DGV_CustomWF.AllowUserToAddRows = False
    Me.DGV_CustomWF.AllowUserToDeleteRows = False
    Me.DGV_CustomWF.AllowUserToResizeColumns = False
    Me.DGV_CustomWF.AllowUserToResizeRows = False
    Me.DGV_CustomWF.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DGV_CustomWF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle71.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle71.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle71.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle71.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGV_CustomWF.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle71
    Me.DGV_CustomWF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DGV_CustomWF.GridColor = System.Drawing.SystemColors.Control
    Me.DGV_CustomWF.Location = New System.Drawing.Point(8, 8)
    Me.DGV_CustomWF.Name = "DGV_CustomWF"
    Me.DGV_CustomWF.RowHeadersWidth = 110
    Me.DGV_CustomWF.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.DGV_CustomWF.Size = New System.Drawing.Size(1160, 524)
    Me.DGV_CustomWF.TabIndex = 0
    '
    'tabPage_QuickKeys
    '
    Me.tabPage_QuickKeys.AutoScroll = True
    Me.tabPage_QuickKeys.Controls.Add(Me.groupBox_Systems)
    Me.tabPage_QuickKeys.Controls.Add(Me.GroupBox_TP3_1)
    Me.tabPage_QuickKeys.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_QuickKeys.Name = "tabPage_QuickKeys"
    Me.tabPage_QuickKeys.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage_QuickKeys.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_QuickKeys.TabIndex = 14
    Me.tabPage_QuickKeys.Text = "Quick Keys"
    '
    'groupBox_Systems
    '
    Me.groupBox_Systems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.groupBox_Systems.BackColor = System.Drawing.Color.Transparent
    Me.groupBox_Systems.Controls.Add(Me.Label82)
    Me.groupBox_Systems.Controls.Add(Me.listBox_Systems)
    Me.groupBox_Systems.Location = New System.Drawing.Point(0, 295)
    Me.groupBox_Systems.Name = "groupBox_Systems"
    Me.groupBox_Systems.Size = New System.Drawing.Size(1826, 541)
    Me.groupBox_Systems.TabIndex = 103
    Me.groupBox_Systems.TabStop = False
    Me.groupBox_Systems.Text = "System Assigned To Quick Key:"
    '
    'Label82
    '
    Me.Label82.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label82.BackColor = System.Drawing.Color.LemonChiffon
    Me.Label82.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label82.Location = New System.Drawing.Point(8, 18)
    Me.Label82.Name = "Label82"
    Me.Label82.Size = New System.Drawing.Size(1816, 18)
    Me.Label82.TabIndex = 3
    Me.Label82.Text = "Favorites lists folder not selected or not found"
    Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'listBox_Systems
    '
    Me.listBox_Systems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.listBox_Systems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.listBox_Systems.FormattingEnabled = True
    Me.listBox_Systems.ItemHeight = 16
    Me.listBox_Systems.Location = New System.Drawing.Point(9, 50)
    Me.listBox_Systems.Name = "listBox_Systems"
    Me.listBox_Systems.Size = New System.Drawing.Size(1816, 482)
    Me.listBox_Systems.TabIndex = 0
    '
    'GroupBox_TP3_1
    '
    Me.GroupBox_TP3_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox_TP3_1.AutoSize = True
    Me.GroupBox_TP3_1.BackColor = System.Drawing.Color.WhiteSmoke
    Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_2)
    Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_3)
    Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_1)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_00)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_99)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_01)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_98)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_02)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_97)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_03)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_96)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_04)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_95)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_05)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_94)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_06)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_93)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_07)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_92)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_08)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_91)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_09)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_90)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_10)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_89)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_11)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_88)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_12)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_87)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_13)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_86)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_14)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_85)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_15)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_84)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_16)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_83)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_17)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_82)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_18)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_81)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_19)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_80)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_20)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_79)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_21)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_78)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_22)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_77)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_23)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_76)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_24)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_75)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_25)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_74)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_26)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_73)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_27)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_72)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_28)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_71)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_29)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_70)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_30)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_69)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_31)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_68)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_32)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_67)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_33)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_66)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_34)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_65)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_35)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_64)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_36)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_63)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_37)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_62)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_38)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_61)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_39)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_60)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_40)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_59)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_41)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_58)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_42)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_57)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_43)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_56)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_44)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_55)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_45)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_54)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_46)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_53)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_47)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_52)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_48)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_51)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_49)
    Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_50)
    Me.GroupBox_TP3_1.Location = New System.Drawing.Point(8, 8)
    Me.GroupBox_TP3_1.Name = "GroupBox_TP3_1"
    Me.GroupBox_TP3_1.Size = New System.Drawing.Size(1816, 292)
    Me.GroupBox_TP3_1.TabIndex = 102
    Me.GroupBox_TP3_1.TabStop = False
    Me.GroupBox_TP3_1.Text = "Favorites List Quick Keys Status"
    '
    'Button_TP3_2
    '
    Me.Button_TP3_2.BackColor = System.Drawing.SystemColors.Control
    Me.Button_TP3_2.Location = New System.Drawing.Point(486, 131)
    Me.Button_TP3_2.Name = "Button_TP3_2"
    Me.Button_TP3_2.Size = New System.Drawing.Size(141, 28)
    Me.Button_TP3_2.TabIndex = 103
    Me.Button_TP3_2.Text = "Check All"
    Me.Button_TP3_2.UseVisualStyleBackColor = True
    '
    'Button_TP3_3
    '
    Me.Button_TP3_3.BackColor = System.Drawing.SystemColors.Control
    Me.Button_TP3_3.Location = New System.Drawing.Point(486, 169)
    Me.Button_TP3_3.Name = "Button_TP3_3"
    Me.Button_TP3_3.Size = New System.Drawing.Size(141, 28)
    Me.Button_TP3_3.TabIndex = 104
    Me.Button_TP3_3.Text = "Uncheck All"
    Me.Button_TP3_3.UseVisualStyleBackColor = True
    '
    'Button_TP3_1
    '
    Me.Button_TP3_1.BackColor = System.Drawing.SystemColors.Control
    Me.Button_TP3_1.Location = New System.Drawing.Point(486, 83)
    Me.Button_TP3_1.Name = "Button_TP3_1"
    Me.Button_TP3_1.Size = New System.Drawing.Size(141, 42)
    Me.Button_TP3_1.TabIndex = 102
    Me.Button_TP3_1.Text = "Check All Assigned" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Favorites Quick Keys" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    Me.Button_TP3_1.UseVisualStyleBackColor = True
    '
    'CheckBox_TP3_00
    '
    Me.CheckBox_TP3_00.AutoSize = True
    Me.CheckBox_TP3_00.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_00.Location = New System.Drawing.Point(12, 26)
    Me.CheckBox_TP3_00.Name = "CheckBox_TP3_00"
    Me.CheckBox_TP3_00.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_00.TabIndex = 0
    Me.CheckBox_TP3_00.Text = "00"
    Me.CheckBox_TP3_00.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_99
    '
    Me.CheckBox_TP3_99.AutoSize = True
    Me.CheckBox_TP3_99.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_99.Location = New System.Drawing.Point(426, 251)
    Me.CheckBox_TP3_99.Name = "CheckBox_TP3_99"
    Me.CheckBox_TP3_99.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_99.TabIndex = 99
    Me.CheckBox_TP3_99.Text = "99"
    Me.CheckBox_TP3_99.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_01
    '
    Me.CheckBox_TP3_01.AutoSize = True
    Me.CheckBox_TP3_01.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_01.Location = New System.Drawing.Point(58, 26)
    Me.CheckBox_TP3_01.Name = "CheckBox_TP3_01"
    Me.CheckBox_TP3_01.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_01.TabIndex = 1
    Me.CheckBox_TP3_01.Text = "01"
    Me.CheckBox_TP3_01.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_98
    '
    Me.CheckBox_TP3_98.AutoSize = True
    Me.CheckBox_TP3_98.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_98.Location = New System.Drawing.Point(380, 251)
    Me.CheckBox_TP3_98.Name = "CheckBox_TP3_98"
    Me.CheckBox_TP3_98.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_98.TabIndex = 98
    Me.CheckBox_TP3_98.Text = "98"
    Me.CheckBox_TP3_98.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_02
    '
    Me.CheckBox_TP3_02.AutoSize = True
    Me.CheckBox_TP3_02.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_02.Location = New System.Drawing.Point(104, 26)
    Me.CheckBox_TP3_02.Name = "CheckBox_TP3_02"
    Me.CheckBox_TP3_02.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_02.TabIndex = 2
    Me.CheckBox_TP3_02.Text = "02"
    Me.CheckBox_TP3_02.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_97
    '
    Me.CheckBox_TP3_97.AutoSize = True
    Me.CheckBox_TP3_97.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_97.Location = New System.Drawing.Point(334, 251)
    Me.CheckBox_TP3_97.Name = "CheckBox_TP3_97"
    Me.CheckBox_TP3_97.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_97.TabIndex = 97
    Me.CheckBox_TP3_97.Text = "97"
    Me.CheckBox_TP3_97.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_03
    '
    Me.CheckBox_TP3_03.AutoSize = True
    Me.CheckBox_TP3_03.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_03.Location = New System.Drawing.Point(150, 26)
    Me.CheckBox_TP3_03.Name = "CheckBox_TP3_03"
    Me.CheckBox_TP3_03.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_03.TabIndex = 3
    Me.CheckBox_TP3_03.Text = "03"
    Me.CheckBox_TP3_03.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_96
    '
    Me.CheckBox_TP3_96.AutoSize = True
    Me.CheckBox_TP3_96.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_96.Location = New System.Drawing.Point(288, 251)
    Me.CheckBox_TP3_96.Name = "CheckBox_TP3_96"
    Me.CheckBox_TP3_96.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_96.TabIndex = 96
    Me.CheckBox_TP3_96.Text = "96"
    Me.CheckBox_TP3_96.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_04
    '
    Me.CheckBox_TP3_04.AutoSize = True
    Me.CheckBox_TP3_04.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_04.Location = New System.Drawing.Point(196, 26)
    Me.CheckBox_TP3_04.Name = "CheckBox_TP3_04"
    Me.CheckBox_TP3_04.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_04.TabIndex = 4
    Me.CheckBox_TP3_04.Text = "04"
    Me.CheckBox_TP3_04.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_95
    '
    Me.CheckBox_TP3_95.AutoSize = True
    Me.CheckBox_TP3_95.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_95.Location = New System.Drawing.Point(242, 251)
    Me.CheckBox_TP3_95.Name = "CheckBox_TP3_95"
    Me.CheckBox_TP3_95.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_95.TabIndex = 95
    Me.CheckBox_TP3_95.Text = "95"
    Me.CheckBox_TP3_95.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_05
    '
    Me.CheckBox_TP3_05.AutoSize = True
    Me.CheckBox_TP3_05.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_05.Location = New System.Drawing.Point(242, 26)
    Me.CheckBox_TP3_05.Name = "CheckBox_TP3_05"
    Me.CheckBox_TP3_05.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_05.TabIndex = 5
    Me.CheckBox_TP3_05.Text = "05"
    Me.CheckBox_TP3_05.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_94
    '
    Me.CheckBox_TP3_94.AutoSize = True
    Me.CheckBox_TP3_94.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_94.Location = New System.Drawing.Point(196, 251)
    Me.CheckBox_TP3_94.Name = "CheckBox_TP3_94"
    Me.CheckBox_TP3_94.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_94.TabIndex = 94
    Me.CheckBox_TP3_94.Text = "94"
    Me.CheckBox_TP3_94.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_06
    '
    Me.CheckBox_TP3_06.AutoSize = True
    Me.CheckBox_TP3_06.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_06.Location = New System.Drawing.Point(288, 26)
    Me.CheckBox_TP3_06.Name = "CheckBox_TP3_06"
    Me.CheckBox_TP3_06.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_06.TabIndex = 6
    Me.CheckBox_TP3_06.Text = "06"
    Me.CheckBox_TP3_06.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_93
    '
    Me.CheckBox_TP3_93.AutoSize = True
    Me.CheckBox_TP3_93.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_93.Location = New System.Drawing.Point(150, 251)
    Me.CheckBox_TP3_93.Name = "CheckBox_TP3_93"
    Me.CheckBox_TP3_93.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_93.TabIndex = 93
    Me.CheckBox_TP3_93.Text = "93"
    Me.CheckBox_TP3_93.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_07
    '
    Me.CheckBox_TP3_07.AutoSize = True
    Me.CheckBox_TP3_07.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_07.Location = New System.Drawing.Point(334, 26)
    Me.CheckBox_TP3_07.Name = "CheckBox_TP3_07"
    Me.CheckBox_TP3_07.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_07.TabIndex = 7
    Me.CheckBox_TP3_07.Text = "07"
    Me.CheckBox_TP3_07.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_92
    '
    Me.CheckBox_TP3_92.AutoSize = True
    Me.CheckBox_TP3_92.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_92.Location = New System.Drawing.Point(104, 251)
    Me.CheckBox_TP3_92.Name = "CheckBox_TP3_92"
    Me.CheckBox_TP3_92.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_92.TabIndex = 92
    Me.CheckBox_TP3_92.Text = "92"
    Me.CheckBox_TP3_92.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_08
    '
    Me.CheckBox_TP3_08.AutoSize = True
    Me.CheckBox_TP3_08.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_08.Location = New System.Drawing.Point(380, 26)
    Me.CheckBox_TP3_08.Name = "CheckBox_TP3_08"
    Me.CheckBox_TP3_08.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_08.TabIndex = 8
    Me.CheckBox_TP3_08.Text = "08"
    Me.CheckBox_TP3_08.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_91
    '
    Me.CheckBox_TP3_91.AutoSize = True
    Me.CheckBox_TP3_91.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_91.Location = New System.Drawing.Point(58, 251)
    Me.CheckBox_TP3_91.Name = "CheckBox_TP3_91"
    Me.CheckBox_TP3_91.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_91.TabIndex = 91
    Me.CheckBox_TP3_91.Text = "91"
    Me.CheckBox_TP3_91.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_09
    '
    Me.CheckBox_TP3_09.AutoSize = True
    Me.CheckBox_TP3_09.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_09.Location = New System.Drawing.Point(426, 26)
    Me.CheckBox_TP3_09.Name = "CheckBox_TP3_09"
    Me.CheckBox_TP3_09.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_09.TabIndex = 9
    Me.CheckBox_TP3_09.Text = "09"
    Me.CheckBox_TP3_09.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_90
    '
    Me.CheckBox_TP3_90.AutoSize = True
    Me.CheckBox_TP3_90.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_90.Location = New System.Drawing.Point(12, 251)
    Me.CheckBox_TP3_90.Name = "CheckBox_TP3_90"
    Me.CheckBox_TP3_90.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_90.TabIndex = 90
    Me.CheckBox_TP3_90.Text = "90"
    Me.CheckBox_TP3_90.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_10
    '
    Me.CheckBox_TP3_10.AutoSize = True
    Me.CheckBox_TP3_10.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_10.Location = New System.Drawing.Point(12, 51)
    Me.CheckBox_TP3_10.Name = "CheckBox_TP3_10"
    Me.CheckBox_TP3_10.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_10.TabIndex = 10
    Me.CheckBox_TP3_10.Text = "10"
    Me.CheckBox_TP3_10.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_89
    '
    Me.CheckBox_TP3_89.AutoSize = True
    Me.CheckBox_TP3_89.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_89.Location = New System.Drawing.Point(426, 226)
    Me.CheckBox_TP3_89.Name = "CheckBox_TP3_89"
    Me.CheckBox_TP3_89.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_89.TabIndex = 89
    Me.CheckBox_TP3_89.Text = "89"
    Me.CheckBox_TP3_89.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_11
    '
    Me.CheckBox_TP3_11.AutoSize = True
    Me.CheckBox_TP3_11.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_11.Location = New System.Drawing.Point(58, 51)
    Me.CheckBox_TP3_11.Name = "CheckBox_TP3_11"
    Me.CheckBox_TP3_11.Size = New System.Drawing.Size(39, 20)
    Me.CheckBox_TP3_11.TabIndex = 11
    Me.CheckBox_TP3_11.Text = "11"
    Me.CheckBox_TP3_11.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_88
    '
    Me.CheckBox_TP3_88.AutoSize = True
    Me.CheckBox_TP3_88.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_88.Location = New System.Drawing.Point(380, 226)
    Me.CheckBox_TP3_88.Name = "CheckBox_TP3_88"
    Me.CheckBox_TP3_88.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_88.TabIndex = 88
    Me.CheckBox_TP3_88.Text = "88"
    Me.CheckBox_TP3_88.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_12
    '
    Me.CheckBox_TP3_12.AutoSize = True
    Me.CheckBox_TP3_12.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_12.Location = New System.Drawing.Point(104, 51)
    Me.CheckBox_TP3_12.Name = "CheckBox_TP3_12"
    Me.CheckBox_TP3_12.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_12.TabIndex = 12
    Me.CheckBox_TP3_12.Text = "12"
    Me.CheckBox_TP3_12.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_87
    '
    Me.CheckBox_TP3_87.AutoSize = True
    Me.CheckBox_TP3_87.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_87.Location = New System.Drawing.Point(334, 226)
    Me.CheckBox_TP3_87.Name = "CheckBox_TP3_87"
    Me.CheckBox_TP3_87.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_87.TabIndex = 87
    Me.CheckBox_TP3_87.Text = "87"
    Me.CheckBox_TP3_87.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_13
    '
    Me.CheckBox_TP3_13.AutoSize = True
    Me.CheckBox_TP3_13.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_13.Location = New System.Drawing.Point(150, 51)
    Me.CheckBox_TP3_13.Name = "CheckBox_TP3_13"
    Me.CheckBox_TP3_13.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_13.TabIndex = 13
    Me.CheckBox_TP3_13.Text = "13"
    Me.CheckBox_TP3_13.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_86
    '
    Me.CheckBox_TP3_86.AutoSize = True
    Me.CheckBox_TP3_86.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_86.Location = New System.Drawing.Point(288, 226)
    Me.CheckBox_TP3_86.Name = "CheckBox_TP3_86"
    Me.CheckBox_TP3_86.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_86.TabIndex = 86
    Me.CheckBox_TP3_86.Text = "86"
    Me.CheckBox_TP3_86.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_14
    '
    Me.CheckBox_TP3_14.AutoSize = True
    Me.CheckBox_TP3_14.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_14.Location = New System.Drawing.Point(196, 51)
    Me.CheckBox_TP3_14.Name = "CheckBox_TP3_14"
    Me.CheckBox_TP3_14.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_14.TabIndex = 14
    Me.CheckBox_TP3_14.Text = "14"
    Me.CheckBox_TP3_14.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_85
    '
    Me.CheckBox_TP3_85.AutoSize = True
    Me.CheckBox_TP3_85.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_85.Location = New System.Drawing.Point(242, 226)
    Me.CheckBox_TP3_85.Name = "CheckBox_TP3_85"
    Me.CheckBox_TP3_85.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_85.TabIndex = 85
    Me.CheckBox_TP3_85.Text = "85"
    Me.CheckBox_TP3_85.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_15
    '
    Me.CheckBox_TP3_15.AutoSize = True
    Me.CheckBox_TP3_15.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_15.Location = New System.Drawing.Point(242, 51)
    Me.CheckBox_TP3_15.Name = "CheckBox_TP3_15"
    Me.CheckBox_TP3_15.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_15.TabIndex = 15
    Me.CheckBox_TP3_15.Text = "15"
    Me.CheckBox_TP3_15.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_84
    '
    Me.CheckBox_TP3_84.AutoSize = True
    Me.CheckBox_TP3_84.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_84.Location = New System.Drawing.Point(196, 226)
    Me.CheckBox_TP3_84.Name = "CheckBox_TP3_84"
    Me.CheckBox_TP3_84.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_84.TabIndex = 84
    Me.CheckBox_TP3_84.Text = "84"
    Me.CheckBox_TP3_84.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_16
    '
    Me.CheckBox_TP3_16.AutoSize = True
    Me.CheckBox_TP3_16.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_16.Location = New System.Drawing.Point(288, 51)
    Me.CheckBox_TP3_16.Name = "CheckBox_TP3_16"
    Me.CheckBox_TP3_16.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_16.TabIndex = 16
    Me.CheckBox_TP3_16.Text = "16"
    Me.CheckBox_TP3_16.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_83
    '
    Me.CheckBox_TP3_83.AutoSize = True
    Me.CheckBox_TP3_83.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_83.Location = New System.Drawing.Point(150, 226)
    Me.CheckBox_TP3_83.Name = "CheckBox_TP3_83"
    Me.CheckBox_TP3_83.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_83.TabIndex = 83
    Me.CheckBox_TP3_83.Text = "83"
    Me.CheckBox_TP3_83.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_17
    '
    Me.CheckBox_TP3_17.AutoSize = True
    Me.CheckBox_TP3_17.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_17.Location = New System.Drawing.Point(334, 51)
    Me.CheckBox_TP3_17.Name = "CheckBox_TP3_17"
    Me.CheckBox_TP3_17.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_17.TabIndex = 17
    Me.CheckBox_TP3_17.Text = "17"
    Me.CheckBox_TP3_17.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_82
    '
    Me.CheckBox_TP3_82.AutoSize = True
    Me.CheckBox_TP3_82.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_82.Location = New System.Drawing.Point(104, 226)
    Me.CheckBox_TP3_82.Name = "CheckBox_TP3_82"
    Me.CheckBox_TP3_82.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_82.TabIndex = 82
    Me.CheckBox_TP3_82.Text = "82"
    Me.CheckBox_TP3_82.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_18
    '
    Me.CheckBox_TP3_18.AutoSize = True
    Me.CheckBox_TP3_18.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_18.Location = New System.Drawing.Point(380, 51)
    Me.CheckBox_TP3_18.Name = "CheckBox_TP3_18"
    Me.CheckBox_TP3_18.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_18.TabIndex = 18
    Me.CheckBox_TP3_18.Text = "18"
    Me.CheckBox_TP3_18.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_81
    '
    Me.CheckBox_TP3_81.AutoSize = True
    Me.CheckBox_TP3_81.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_81.Location = New System.Drawing.Point(58, 226)
    Me.CheckBox_TP3_81.Name = "CheckBox_TP3_81"
    Me.CheckBox_TP3_81.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_81.TabIndex = 81
    Me.CheckBox_TP3_81.Text = "81"
    Me.CheckBox_TP3_81.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_19
    '
    Me.CheckBox_TP3_19.AutoSize = True
    Me.CheckBox_TP3_19.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_19.Location = New System.Drawing.Point(426, 51)
    Me.CheckBox_TP3_19.Name = "CheckBox_TP3_19"
    Me.CheckBox_TP3_19.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_19.TabIndex = 19
    Me.CheckBox_TP3_19.Text = "19"
    Me.CheckBox_TP3_19.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_80
    '
    Me.CheckBox_TP3_80.AutoSize = True
    Me.CheckBox_TP3_80.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_80.Location = New System.Drawing.Point(12, 226)
    Me.CheckBox_TP3_80.Name = "CheckBox_TP3_80"
    Me.CheckBox_TP3_80.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_80.TabIndex = 80
    Me.CheckBox_TP3_80.Text = "80"
    Me.CheckBox_TP3_80.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_20
    '
    Me.CheckBox_TP3_20.AutoSize = True
    Me.CheckBox_TP3_20.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_20.Location = New System.Drawing.Point(12, 76)
    Me.CheckBox_TP3_20.Name = "CheckBox_TP3_20"
    Me.CheckBox_TP3_20.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_20.TabIndex = 20
    Me.CheckBox_TP3_20.Text = "20"
    Me.CheckBox_TP3_20.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_79
    '
    Me.CheckBox_TP3_79.AutoSize = True
    Me.CheckBox_TP3_79.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_79.Location = New System.Drawing.Point(426, 201)
    Me.CheckBox_TP3_79.Name = "CheckBox_TP3_79"
    Me.CheckBox_TP3_79.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_79.TabIndex = 79
    Me.CheckBox_TP3_79.Text = "79"
    Me.CheckBox_TP3_79.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_21
    '
    Me.CheckBox_TP3_21.AutoSize = True
    Me.CheckBox_TP3_21.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_21.Location = New System.Drawing.Point(58, 76)
    Me.CheckBox_TP3_21.Name = "CheckBox_TP3_21"
    Me.CheckBox_TP3_21.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_21.TabIndex = 21
    Me.CheckBox_TP3_21.Text = "21"
    Me.CheckBox_TP3_21.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_78
    '
    Me.CheckBox_TP3_78.AutoSize = True
    Me.CheckBox_TP3_78.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_78.Location = New System.Drawing.Point(380, 201)
    Me.CheckBox_TP3_78.Name = "CheckBox_TP3_78"
    Me.CheckBox_TP3_78.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_78.TabIndex = 78
    Me.CheckBox_TP3_78.Text = "78"
    Me.CheckBox_TP3_78.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_22
    '
    Me.CheckBox_TP3_22.AutoSize = True
    Me.CheckBox_TP3_22.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_22.Location = New System.Drawing.Point(104, 76)
    Me.CheckBox_TP3_22.Name = "CheckBox_TP3_22"
    Me.CheckBox_TP3_22.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_22.TabIndex = 22
    Me.CheckBox_TP3_22.Text = "22"
    Me.CheckBox_TP3_22.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_77
    '
    Me.CheckBox_TP3_77.AutoSize = True
    Me.CheckBox_TP3_77.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_77.Location = New System.Drawing.Point(334, 201)
    Me.CheckBox_TP3_77.Name = "CheckBox_TP3_77"
    Me.CheckBox_TP3_77.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_77.TabIndex = 77
    Me.CheckBox_TP3_77.Text = "77"
    Me.CheckBox_TP3_77.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_23
    '
    Me.CheckBox_TP3_23.AutoSize = True
    Me.CheckBox_TP3_23.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_23.Location = New System.Drawing.Point(150, 76)
    Me.CheckBox_TP3_23.Name = "CheckBox_TP3_23"
    Me.CheckBox_TP3_23.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_23.TabIndex = 23
    Me.CheckBox_TP3_23.Text = "23"
    Me.CheckBox_TP3_23.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_76
    '
    Me.CheckBox_TP3_76.AutoSize = True
    Me.CheckBox_TP3_76.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_76.Location = New System.Drawing.Point(288, 201)
    Me.CheckBox_TP3_76.Name = "CheckBox_TP3_76"
    Me.CheckBox_TP3_76.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_76.TabIndex = 76
    Me.CheckBox_TP3_76.Text = "76"
    Me.CheckBox_TP3_76.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_24
    '
    Me.CheckBox_TP3_24.AutoSize = True
    Me.CheckBox_TP3_24.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_24.Location = New System.Drawing.Point(196, 76)
    Me.CheckBox_TP3_24.Name = "CheckBox_TP3_24"
    Me.CheckBox_TP3_24.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_24.TabIndex = 24
    Me.CheckBox_TP3_24.Text = "24"
    Me.CheckBox_TP3_24.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_75
    '
    Me.CheckBox_TP3_75.AutoSize = True
    Me.CheckBox_TP3_75.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_75.Location = New System.Drawing.Point(242, 201)
    Me.CheckBox_TP3_75.Name = "CheckBox_TP3_75"
    Me.CheckBox_TP3_75.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_75.TabIndex = 75
    Me.CheckBox_TP3_75.Text = "75"
    Me.CheckBox_TP3_75.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_25
    '
    Me.CheckBox_TP3_25.AutoSize = True
    Me.CheckBox_TP3_25.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_25.Location = New System.Drawing.Point(242, 76)
    Me.CheckBox_TP3_25.Name = "CheckBox_TP3_25"
    Me.CheckBox_TP3_25.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_25.TabIndex = 25
    Me.CheckBox_TP3_25.Text = "25"
    Me.CheckBox_TP3_25.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_74
    '
    Me.CheckBox_TP3_74.AutoSize = True
    Me.CheckBox_TP3_74.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_74.Location = New System.Drawing.Point(196, 201)
    Me.CheckBox_TP3_74.Name = "CheckBox_TP3_74"
    Me.CheckBox_TP3_74.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_74.TabIndex = 74
    Me.CheckBox_TP3_74.Text = "74"
    Me.CheckBox_TP3_74.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_26
    '
    Me.CheckBox_TP3_26.AutoSize = True
    Me.CheckBox_TP3_26.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_26.Location = New System.Drawing.Point(288, 76)
    Me.CheckBox_TP3_26.Name = "CheckBox_TP3_26"
    Me.CheckBox_TP3_26.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_26.TabIndex = 26
    Me.CheckBox_TP3_26.Text = "26"
    Me.CheckBox_TP3_26.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_73
    '
    Me.CheckBox_TP3_73.AutoSize = True
    Me.CheckBox_TP3_73.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_73.Location = New System.Drawing.Point(150, 201)
    Me.CheckBox_TP3_73.Name = "CheckBox_TP3_73"
    Me.CheckBox_TP3_73.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_73.TabIndex = 73
    Me.CheckBox_TP3_73.Text = "73"
    Me.CheckBox_TP3_73.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_27
    '
    Me.CheckBox_TP3_27.AutoSize = True
    Me.CheckBox_TP3_27.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_27.Location = New System.Drawing.Point(334, 76)
    Me.CheckBox_TP3_27.Name = "CheckBox_TP3_27"
    Me.CheckBox_TP3_27.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_27.TabIndex = 27
    Me.CheckBox_TP3_27.Text = "27"
    Me.CheckBox_TP3_27.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_72
    '
    Me.CheckBox_TP3_72.AutoSize = True
    Me.CheckBox_TP3_72.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_72.Location = New System.Drawing.Point(104, 201)
    Me.CheckBox_TP3_72.Name = "CheckBox_TP3_72"
    Me.CheckBox_TP3_72.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_72.TabIndex = 72
    Me.CheckBox_TP3_72.Text = "72"
    Me.CheckBox_TP3_72.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_28
    '
    Me.CheckBox_TP3_28.AutoSize = True
    Me.CheckBox_TP3_28.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_28.Location = New System.Drawing.Point(380, 76)
    Me.CheckBox_TP3_28.Name = "CheckBox_TP3_28"
    Me.CheckBox_TP3_28.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_28.TabIndex = 28
    Me.CheckBox_TP3_28.Text = "28"
    Me.CheckBox_TP3_28.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_71
    '
    Me.CheckBox_TP3_71.AutoSize = True
    Me.CheckBox_TP3_71.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_71.Location = New System.Drawing.Point(58, 201)
    Me.CheckBox_TP3_71.Name = "CheckBox_TP3_71"
    Me.CheckBox_TP3_71.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_71.TabIndex = 71
    Me.CheckBox_TP3_71.Text = "71"
    Me.CheckBox_TP3_71.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_29
    '
    Me.CheckBox_TP3_29.AutoSize = True
    Me.CheckBox_TP3_29.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_29.Location = New System.Drawing.Point(426, 76)
    Me.CheckBox_TP3_29.Name = "CheckBox_TP3_29"
    Me.CheckBox_TP3_29.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_29.TabIndex = 29
    Me.CheckBox_TP3_29.Text = "29"
    Me.CheckBox_TP3_29.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_70
    '
    Me.CheckBox_TP3_70.AutoSize = True
    Me.CheckBox_TP3_70.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_70.Location = New System.Drawing.Point(12, 201)
    Me.CheckBox_TP3_70.Name = "CheckBox_TP3_70"
    Me.CheckBox_TP3_70.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_70.TabIndex = 70
    Me.CheckBox_TP3_70.Text = "70"
    Me.CheckBox_TP3_70.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_30
    '
    Me.CheckBox_TP3_30.AutoSize = True
    Me.CheckBox_TP3_30.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_30.Location = New System.Drawing.Point(12, 101)
    Me.CheckBox_TP3_30.Name = "CheckBox_TP3_30"
    Me.CheckBox_TP3_30.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_30.TabIndex = 30
    Me.CheckBox_TP3_30.Text = "30"
    Me.CheckBox_TP3_30.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_69
    '
    Me.CheckBox_TP3_69.AutoSize = True
    Me.CheckBox_TP3_69.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_69.Location = New System.Drawing.Point(426, 176)
    Me.CheckBox_TP3_69.Name = "CheckBox_TP3_69"
    Me.CheckBox_TP3_69.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_69.TabIndex = 69
    Me.CheckBox_TP3_69.Text = "69"
    Me.CheckBox_TP3_69.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_31
    '
    Me.CheckBox_TP3_31.AutoSize = True
    Me.CheckBox_TP3_31.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_31.Location = New System.Drawing.Point(58, 101)
    Me.CheckBox_TP3_31.Name = "CheckBox_TP3_31"
    Me.CheckBox_TP3_31.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_31.TabIndex = 31
    Me.CheckBox_TP3_31.Text = "31"
    Me.CheckBox_TP3_31.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_68
    '
    Me.CheckBox_TP3_68.AutoSize = True
    Me.CheckBox_TP3_68.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_68.Location = New System.Drawing.Point(380, 176)
    Me.CheckBox_TP3_68.Name = "CheckBox_TP3_68"
    Me.CheckBox_TP3_68.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_68.TabIndex = 68
    Me.CheckBox_TP3_68.Text = "68"
    Me.CheckBox_TP3_68.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_32
    '
    Me.CheckBox_TP3_32.AutoSize = True
    Me.CheckBox_TP3_32.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_32.Location = New System.Drawing.Point(104, 101)
    Me.CheckBox_TP3_32.Name = "CheckBox_TP3_32"
    Me.CheckBox_TP3_32.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_32.TabIndex = 32
    Me.CheckBox_TP3_32.Text = "32"
    Me.CheckBox_TP3_32.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_67
    '
    Me.CheckBox_TP3_67.AutoSize = True
    Me.CheckBox_TP3_67.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_67.Location = New System.Drawing.Point(334, 176)
    Me.CheckBox_TP3_67.Name = "CheckBox_TP3_67"
    Me.CheckBox_TP3_67.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_67.TabIndex = 67
    Me.CheckBox_TP3_67.Text = "67"
    Me.CheckBox_TP3_67.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_33
    '
    Me.CheckBox_TP3_33.AutoSize = True
    Me.CheckBox_TP3_33.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_33.Location = New System.Drawing.Point(150, 101)
    Me.CheckBox_TP3_33.Name = "CheckBox_TP3_33"
    Me.CheckBox_TP3_33.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_33.TabIndex = 33
    Me.CheckBox_TP3_33.Text = "33"
    Me.CheckBox_TP3_33.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_66
    '
    Me.CheckBox_TP3_66.AutoSize = True
    Me.CheckBox_TP3_66.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_66.Location = New System.Drawing.Point(288, 176)
    Me.CheckBox_TP3_66.Name = "CheckBox_TP3_66"
    Me.CheckBox_TP3_66.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_66.TabIndex = 66
    Me.CheckBox_TP3_66.Text = "66"
    Me.CheckBox_TP3_66.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_34
    '
    Me.CheckBox_TP3_34.AutoSize = True
    Me.CheckBox_TP3_34.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_34.Location = New System.Drawing.Point(196, 101)
    Me.CheckBox_TP3_34.Name = "CheckBox_TP3_34"
    Me.CheckBox_TP3_34.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_34.TabIndex = 34
    Me.CheckBox_TP3_34.Text = "34"
    Me.CheckBox_TP3_34.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_65
    '
    Me.CheckBox_TP3_65.AutoSize = True
    Me.CheckBox_TP3_65.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_65.Location = New System.Drawing.Point(242, 176)
    Me.CheckBox_TP3_65.Name = "CheckBox_TP3_65"
    Me.CheckBox_TP3_65.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_65.TabIndex = 65
    Me.CheckBox_TP3_65.Text = "65"
    Me.CheckBox_TP3_65.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_35
    '
    Me.CheckBox_TP3_35.AutoSize = True
    Me.CheckBox_TP3_35.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_35.Location = New System.Drawing.Point(242, 101)
    Me.CheckBox_TP3_35.Name = "CheckBox_TP3_35"
    Me.CheckBox_TP3_35.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_35.TabIndex = 35
    Me.CheckBox_TP3_35.Text = "35"
    Me.CheckBox_TP3_35.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_64
    '
    Me.CheckBox_TP3_64.AutoSize = True
    Me.CheckBox_TP3_64.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_64.Location = New System.Drawing.Point(196, 176)
    Me.CheckBox_TP3_64.Name = "CheckBox_TP3_64"
    Me.CheckBox_TP3_64.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_64.TabIndex = 64
    Me.CheckBox_TP3_64.Text = "64"
    Me.CheckBox_TP3_64.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_36
    '
    Me.CheckBox_TP3_36.AutoSize = True
    Me.CheckBox_TP3_36.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_36.Location = New System.Drawing.Point(288, 101)
    Me.CheckBox_TP3_36.Name = "CheckBox_TP3_36"
    Me.CheckBox_TP3_36.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_36.TabIndex = 36
    Me.CheckBox_TP3_36.Text = "36"
    Me.CheckBox_TP3_36.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_63
    '
    Me.CheckBox_TP3_63.AutoSize = True
    Me.CheckBox_TP3_63.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_63.Location = New System.Drawing.Point(150, 176)
    Me.CheckBox_TP3_63.Name = "CheckBox_TP3_63"
    Me.CheckBox_TP3_63.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_63.TabIndex = 63
    Me.CheckBox_TP3_63.Text = "63"
    Me.CheckBox_TP3_63.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_37
    '
    Me.CheckBox_TP3_37.AutoSize = True
    Me.CheckBox_TP3_37.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_37.Location = New System.Drawing.Point(334, 101)
    Me.CheckBox_TP3_37.Name = "CheckBox_TP3_37"
    Me.CheckBox_TP3_37.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_37.TabIndex = 37
    Me.CheckBox_TP3_37.Text = "37"
    Me.CheckBox_TP3_37.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_62
    '
    Me.CheckBox_TP3_62.AutoSize = True
    Me.CheckBox_TP3_62.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_62.Location = New System.Drawing.Point(104, 176)
    Me.CheckBox_TP3_62.Name = "CheckBox_TP3_62"
    Me.CheckBox_TP3_62.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_62.TabIndex = 62
    Me.CheckBox_TP3_62.Text = "62"
    Me.CheckBox_TP3_62.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_38
    '
    Me.CheckBox_TP3_38.AutoSize = True
    Me.CheckBox_TP3_38.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_38.Location = New System.Drawing.Point(380, 101)
    Me.CheckBox_TP3_38.Name = "CheckBox_TP3_38"
    Me.CheckBox_TP3_38.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_38.TabIndex = 38
    Me.CheckBox_TP3_38.Text = "38"
    Me.CheckBox_TP3_38.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_61
    '
    Me.CheckBox_TP3_61.AutoSize = True
    Me.CheckBox_TP3_61.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_61.Location = New System.Drawing.Point(58, 176)
    Me.CheckBox_TP3_61.Name = "CheckBox_TP3_61"
    Me.CheckBox_TP3_61.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_61.TabIndex = 61
    Me.CheckBox_TP3_61.Text = "61"
    Me.CheckBox_TP3_61.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_39
    '
    Me.CheckBox_TP3_39.AutoSize = True
    Me.CheckBox_TP3_39.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_39.Location = New System.Drawing.Point(426, 101)
    Me.CheckBox_TP3_39.Name = "CheckBox_TP3_39"
    Me.CheckBox_TP3_39.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_39.TabIndex = 39
    Me.CheckBox_TP3_39.Text = "39"
    Me.CheckBox_TP3_39.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_60
    '
    Me.CheckBox_TP3_60.AutoSize = True
    Me.CheckBox_TP3_60.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_60.Location = New System.Drawing.Point(12, 176)
    Me.CheckBox_TP3_60.Name = "CheckBox_TP3_60"
    Me.CheckBox_TP3_60.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_60.TabIndex = 60
    Me.CheckBox_TP3_60.Text = "60"
    Me.CheckBox_TP3_60.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_40
    '
    Me.CheckBox_TP3_40.AutoSize = True
    Me.CheckBox_TP3_40.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_40.Location = New System.Drawing.Point(12, 126)
    Me.CheckBox_TP3_40.Name = "CheckBox_TP3_40"
    Me.CheckBox_TP3_40.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_40.TabIndex = 40
    Me.CheckBox_TP3_40.Text = "40"
    Me.CheckBox_TP3_40.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_59
    '
    Me.CheckBox_TP3_59.AutoSize = True
    Me.CheckBox_TP3_59.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_59.Location = New System.Drawing.Point(426, 151)
    Me.CheckBox_TP3_59.Name = "CheckBox_TP3_59"
    Me.CheckBox_TP3_59.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_59.TabIndex = 59
    Me.CheckBox_TP3_59.Text = "59"
    Me.CheckBox_TP3_59.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_41
    '
    Me.CheckBox_TP3_41.AutoSize = True
    Me.CheckBox_TP3_41.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_41.Location = New System.Drawing.Point(58, 126)
    Me.CheckBox_TP3_41.Name = "CheckBox_TP3_41"
    Me.CheckBox_TP3_41.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_41.TabIndex = 41
    Me.CheckBox_TP3_41.Text = "41"
    Me.CheckBox_TP3_41.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_58
    '
    Me.CheckBox_TP3_58.AutoSize = True
    Me.CheckBox_TP3_58.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_58.Location = New System.Drawing.Point(380, 151)
    Me.CheckBox_TP3_58.Name = "CheckBox_TP3_58"
    Me.CheckBox_TP3_58.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_58.TabIndex = 58
    Me.CheckBox_TP3_58.Text = "58"
    Me.CheckBox_TP3_58.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_42
    '
    Me.CheckBox_TP3_42.AutoSize = True
    Me.CheckBox_TP3_42.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_42.Location = New System.Drawing.Point(104, 126)
    Me.CheckBox_TP3_42.Name = "CheckBox_TP3_42"
    Me.CheckBox_TP3_42.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_42.TabIndex = 42
    Me.CheckBox_TP3_42.Text = "42"
    Me.CheckBox_TP3_42.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_57
    '
    Me.CheckBox_TP3_57.AutoSize = True
    Me.CheckBox_TP3_57.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_57.Location = New System.Drawing.Point(334, 151)
    Me.CheckBox_TP3_57.Name = "CheckBox_TP3_57"
    Me.CheckBox_TP3_57.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_57.TabIndex = 57
    Me.CheckBox_TP3_57.Text = "57"
    Me.CheckBox_TP3_57.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_43
    '
    Me.CheckBox_TP3_43.AutoSize = True
    Me.CheckBox_TP3_43.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_43.Location = New System.Drawing.Point(150, 126)
    Me.CheckBox_TP3_43.Name = "CheckBox_TP3_43"
    Me.CheckBox_TP3_43.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_43.TabIndex = 43
    Me.CheckBox_TP3_43.Text = "43"
    Me.CheckBox_TP3_43.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_56
    '
    Me.CheckBox_TP3_56.AutoSize = True
    Me.CheckBox_TP3_56.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_56.Location = New System.Drawing.Point(288, 151)
    Me.CheckBox_TP3_56.Name = "CheckBox_TP3_56"
    Me.CheckBox_TP3_56.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_56.TabIndex = 56
    Me.CheckBox_TP3_56.Text = "56"
    Me.CheckBox_TP3_56.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_44
    '
    Me.CheckBox_TP3_44.AutoSize = True
    Me.CheckBox_TP3_44.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_44.Location = New System.Drawing.Point(196, 126)
    Me.CheckBox_TP3_44.Name = "CheckBox_TP3_44"
    Me.CheckBox_TP3_44.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_44.TabIndex = 44
    Me.CheckBox_TP3_44.Text = "44"
    Me.CheckBox_TP3_44.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_55
    '
    Me.CheckBox_TP3_55.AutoSize = True
    Me.CheckBox_TP3_55.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_55.Location = New System.Drawing.Point(242, 151)
    Me.CheckBox_TP3_55.Name = "CheckBox_TP3_55"
    Me.CheckBox_TP3_55.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_55.TabIndex = 55
    Me.CheckBox_TP3_55.Text = "55"
    Me.CheckBox_TP3_55.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_45
    '
    Me.CheckBox_TP3_45.AutoSize = True
    Me.CheckBox_TP3_45.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_45.Location = New System.Drawing.Point(242, 126)
    Me.CheckBox_TP3_45.Name = "CheckBox_TP3_45"
    Me.CheckBox_TP3_45.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_45.TabIndex = 45
    Me.CheckBox_TP3_45.Text = "45"
    Me.CheckBox_TP3_45.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_54
    '
    Me.CheckBox_TP3_54.AutoSize = True
    Me.CheckBox_TP3_54.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_54.Location = New System.Drawing.Point(196, 151)
    Me.CheckBox_TP3_54.Name = "CheckBox_TP3_54"
    Me.CheckBox_TP3_54.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_54.TabIndex = 54
    Me.CheckBox_TP3_54.Text = "54"
    Me.CheckBox_TP3_54.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_46
    '
    Me.CheckBox_TP3_46.AutoSize = True
    Me.CheckBox_TP3_46.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_46.Location = New System.Drawing.Point(288, 126)
    Me.CheckBox_TP3_46.Name = "CheckBox_TP3_46"
    Me.CheckBox_TP3_46.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_46.TabIndex = 46
    Me.CheckBox_TP3_46.Text = "46"
    Me.CheckBox_TP3_46.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_53
    '
    Me.CheckBox_TP3_53.AutoSize = True
    Me.CheckBox_TP3_53.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_53.Location = New System.Drawing.Point(150, 151)
    Me.CheckBox_TP3_53.Name = "CheckBox_TP3_53"
    Me.CheckBox_TP3_53.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_53.TabIndex = 53
    Me.CheckBox_TP3_53.Text = "53"
    Me.CheckBox_TP3_53.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_47
    '
    Me.CheckBox_TP3_47.AutoSize = True
    Me.CheckBox_TP3_47.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_47.Location = New System.Drawing.Point(334, 126)
    Me.CheckBox_TP3_47.Name = "CheckBox_TP3_47"
    Me.CheckBox_TP3_47.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_47.TabIndex = 47
    Me.CheckBox_TP3_47.Text = "47"
    Me.CheckBox_TP3_47.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_52
    '
    Me.CheckBox_TP3_52.AutoSize = True
    Me.CheckBox_TP3_52.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_52.Location = New System.Drawing.Point(104, 151)
    Me.CheckBox_TP3_52.Name = "CheckBox_TP3_52"
    Me.CheckBox_TP3_52.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_52.TabIndex = 52
    Me.CheckBox_TP3_52.Text = "52"
    Me.CheckBox_TP3_52.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_48
    '
    Me.CheckBox_TP3_48.AutoSize = True
    Me.CheckBox_TP3_48.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_48.Location = New System.Drawing.Point(380, 126)
    Me.CheckBox_TP3_48.Name = "CheckBox_TP3_48"
    Me.CheckBox_TP3_48.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_48.TabIndex = 48
    Me.CheckBox_TP3_48.Text = "48"
    Me.CheckBox_TP3_48.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_51
    '
    Me.CheckBox_TP3_51.AutoSize = True
    Me.CheckBox_TP3_51.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_51.Location = New System.Drawing.Point(58, 151)
    Me.CheckBox_TP3_51.Name = "CheckBox_TP3_51"
    Me.CheckBox_TP3_51.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_51.TabIndex = 51
    Me.CheckBox_TP3_51.Text = "51"
    Me.CheckBox_TP3_51.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_49
    '
    Me.CheckBox_TP3_49.AutoSize = True
    Me.CheckBox_TP3_49.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_49.Location = New System.Drawing.Point(426, 126)
    Me.CheckBox_TP3_49.Name = "CheckBox_TP3_49"
    Me.CheckBox_TP3_49.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_49.TabIndex = 49
    Me.CheckBox_TP3_49.Text = "49"
    Me.CheckBox_TP3_49.UseVisualStyleBackColor = False
    '
    'CheckBox_TP3_50
    '
    Me.CheckBox_TP3_50.AutoSize = True
    Me.CheckBox_TP3_50.BackColor = System.Drawing.Color.Transparent
    Me.CheckBox_TP3_50.Location = New System.Drawing.Point(12, 151)
    Me.CheckBox_TP3_50.Name = "CheckBox_TP3_50"
    Me.CheckBox_TP3_50.Size = New System.Drawing.Size(40, 20)
    Me.CheckBox_TP3_50.TabIndex = 50
    Me.CheckBox_TP3_50.Text = "50"
    Me.CheckBox_TP3_50.UseVisualStyleBackColor = False
    '
    'tabPage_Discovery
    '
    Me.tabPage_Discovery.AutoScroll = True
    Me.tabPage_Discovery.Controls.Add(Me.DGV_Discovery)
    Me.tabPage_Discovery.Controls.Add(Me.toolbar)
    Me.tabPage_Discovery.Controls.Add(Me.DMRadioButton2)
    Me.tabPage_Discovery.Controls.Add(Me.DMRadioButton1)
    Me.tabPage_Discovery.Location = New System.Drawing.Point(4, 25)
    Me.tabPage_Discovery.Name = "tabPage_Discovery"
    Me.tabPage_Discovery.Padding = New System.Windows.Forms.Padding(3)
    Me.tabPage_Discovery.Size = New System.Drawing.Size(1832, 835)
    Me.tabPage_Discovery.TabIndex = 6
    Me.tabPage_Discovery.Text = "Discovery"
    Me.tabPage_Discovery.UseVisualStyleBackColor = True
    '
    'DGV_Discovery
    '
    Me.DGV_Discovery.AllowUserToAddRows = False
    Me.DGV_Discovery.AllowUserToDeleteRows = False
    Me.DGV_Discovery.AllowUserToResizeColumns = False
    Me.DGV_Discovery.AllowUserToResizeRows = False
    Me.DGV_Discovery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.DGV_Discovery.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DGV_Discovery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DGV_Discovery.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle66
  End Sub
#End Region

End Class
