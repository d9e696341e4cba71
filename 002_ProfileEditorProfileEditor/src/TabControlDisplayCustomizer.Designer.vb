<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TabControlDisplayCustomizer
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.TabControl2 = New DMTabControl()
		Me.TabPageDisplaySimpleConventional = New System.Windows.Forms.TabPage()
		Me.ColorPallet2 = New ColorPallet()
		Me.ButtonSetTestColors = New DMButton()
		Me.ButtonCopyTo = New DMButton()
		Me.ButtonResetDefault = New DMButton()
		Me.DisplayCustomizer1 = New DisplayCustomizer()
		Me.LabelOptionItem2 = New DMLabel()
		Me.ComboBox1 = New DMComboBox()
		Me.LabelOptionItem = New DMLabel()
		Me.ColorPallet1 = New ColorPallet()
		Me.TabPageDisplaySimpleTrunk = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer2 = New DisplayCustomizer()
		Me.TabPageDisplayDetailConventional = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer3 = New DisplayCustomizer()
		Me.TabPageDisplayDetailTrunk = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer4 = New DisplayCustomizer()
		Me.TabPageDisplaySearchCloseCall = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer5 = New DisplayCustomizer()
		Me.TabPageDisplayWeather = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer6 = New DisplayCustomizer()
		Me.TabPageDisplayToneOut = New System.Windows.Forms.TabPage()
		Me.DisplayCustomizer7 = New DisplayCustomizer()
		Me.TabControl2.SuspendLayout()
		Me.TabPageDisplaySimpleConventional.SuspendLayout()
		Me.TabPageDisplaySimpleTrunk.SuspendLayout()
		Me.TabPageDisplayDetailConventional.SuspendLayout()
		Me.TabPageDisplayDetailTrunk.SuspendLayout()
		Me.TabPageDisplaySearchCloseCall.SuspendLayout()
		Me.TabPageDisplayWeather.SuspendLayout()
		Me.TabPageDisplayToneOut.SuspendLayout()
		Me.SuspendLayout()
		'
		'TabControl2
		'
		Me.TabControl2.Controls.Add(Me.TabPageDisplaySimpleConventional)
		Me.TabControl2.Controls.Add(Me.TabPageDisplaySimpleTrunk)
		Me.TabControl2.Controls.Add(Me.TabPageDisplayDetailConventional)
		Me.TabControl2.Controls.Add(Me.TabPageDisplayDetailTrunk)
		Me.TabControl2.Controls.Add(Me.TabPageDisplaySearchCloseCall)
		Me.TabControl2.Controls.Add(Me.TabPageDisplayWeather)
		Me.TabControl2.Controls.Add(Me.TabPageDisplayToneOut)
		Me.TabControl2.Location = New System.Drawing.Point(0, 0)
		Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
		Me.TabControl2.Name = "TabControl2"
		Me.TabControl2.SelectedIndex = 0
		Me.TabControl2.Size = New System.Drawing.Size(1646, 806)
		Me.TabControl2.TabIndex = 2
		'
		'TabPageDisplaySimpleConventional
		'
		Me.TabPageDisplaySimpleConventional.AutoScroll = True
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ColorPallet2)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ButtonSetTestColors)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ButtonCopyTo)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ButtonResetDefault)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.DisplayCustomizer1)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.LabelOptionItem2)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ComboBox1)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.LabelOptionItem)
		Me.TabPageDisplaySimpleConventional.Controls.Add(Me.ColorPallet1)
		Me.TabPageDisplaySimpleConventional.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplaySimpleConventional.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySimpleConventional.Name = "TabPageDisplaySimpleConventional"
		Me.TabPageDisplaySimpleConventional.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySimpleConventional.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplaySimpleConventional.TabIndex = 0
		Me.TabPageDisplaySimpleConventional.Text = "Simple Conventional"
		'
		'ColorPallet2
		'
		Me.ColorPallet2.BackColor = System.Drawing.SystemColors.Control
		Me.ColorPallet2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ColorPallet2.Location = New System.Drawing.Point(650, 407)
		Me.ColorPallet2.Margin = New System.Windows.Forms.Padding(4)
		Me.ColorPallet2.Name = "ColorPallet2"
		Me.ColorPallet2.Size = New System.Drawing.Size(574, 282)
		Me.ColorPallet2.TabIndex = 13
		Me.ColorPallet2.TitleStart = "Back"
		'
		'ButtonSetTestColors
		'
		Me.ButtonSetTestColors.Location = New System.Drawing.Point(472, 736)
		Me.ButtonSetTestColors.Name = "ButtonSetTestColors"
		Me.ButtonSetTestColors.Size = New System.Drawing.Size(162, 28)
		Me.ButtonSetTestColors.TabIndex = 12
		Me.ButtonSetTestColors.Text = "Set to Test Colors"
		Me.ButtonSetTestColors.UseVisualStyleBackColor = True
		'
		'ButtonCopyTo
		'
		Me.ButtonCopyTo.Location = New System.Drawing.Point(163, 736)
		Me.ButtonCopyTo.Name = "ButtonCopyTo"
		Me.ButtonCopyTo.Size = New System.Drawing.Size(100, 28)
		Me.ButtonCopyTo.TabIndex = 10
		Me.ButtonCopyTo.Text = "Copy to ..."
		Me.ButtonCopyTo.UseVisualStyleBackColor = True
		'
		'ButtonResetDefault
		'
		Me.ButtonResetDefault.Location = New System.Drawing.Point(299, 736)
		Me.ButtonResetDefault.Name = "ButtonResetDefault"
		Me.ButtonResetDefault.Size = New System.Drawing.Size(162, 28)
		Me.ButtonResetDefault.TabIndex = 11
		Me.ButtonResetDefault.Text = "Reset to Default Settings"
		Me.ButtonResetDefault.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer1
		'
		Me.DisplayCustomizer1.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer1.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer1.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer1.Name = "DisplayCustomizer1"
		Me.DisplayCustomizer1.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer1.TabIndex = 8
		'
		'LabelOptionItem2
		'
		Me.LabelOptionItem2.BackColor = System.Drawing.Color.Transparent
		Me.LabelOptionItem2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelOptionItem2.Location = New System.Drawing.Point(775, 31)
		Me.LabelOptionItem2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LabelOptionItem2.Name = "LabelOptionItem2"
		Me.LabelOptionItem2.Size = New System.Drawing.Size(280, 18)
		Me.LabelOptionItem2.TabIndex = 7
		Me.LabelOptionItem2.Text = "Key"
		'
		'ComboBox1
		'
		Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.Location = New System.Drawing.Point(775, 28)
		Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(280, 24)
		Me.ComboBox1.TabIndex = 6
		'
		'LabelOptionItem
		'
		Me.LabelOptionItem.AutoSize = True
		Me.LabelOptionItem.BackColor = System.Drawing.Color.Transparent
		Me.LabelOptionItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelOptionItem.Location = New System.Drawing.Point(679, 31)
		Me.LabelOptionItem.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LabelOptionItem.Name = "LabelOptionItem"
		Me.LabelOptionItem.Size = New System.Drawing.Size(87, 18)
		Me.LabelOptionItem.TabIndex = 5
		Me.LabelOptionItem.Text = "Option Item"
		'
		'ColorPallet1
		'
		Me.ColorPallet1.BackColor = System.Drawing.SystemColors.Control
		Me.ColorPallet1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ColorPallet1.Location = New System.Drawing.Point(650, 74)
		Me.ColorPallet1.Margin = New System.Windows.Forms.Padding(5)
		Me.ColorPallet1.Name = "ColorPallet1"
		Me.ColorPallet1.Size = New System.Drawing.Size(574, 282)
		Me.ColorPallet1.TabIndex = 4
		Me.ColorPallet1.TitleStart = "Text"
		'
		'TabPageDisplaySimpleTrunk
		'
		Me.TabPageDisplaySimpleTrunk.AutoScroll = True
		Me.TabPageDisplaySimpleTrunk.Controls.Add(Me.DisplayCustomizer2)
		Me.TabPageDisplaySimpleTrunk.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplaySimpleTrunk.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySimpleTrunk.Name = "TabPageDisplaySimpleTrunk"
		Me.TabPageDisplaySimpleTrunk.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySimpleTrunk.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplaySimpleTrunk.TabIndex = 1
		Me.TabPageDisplaySimpleTrunk.Text = "Simple Trunk"
		Me.TabPageDisplaySimpleTrunk.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer2
		'
		Me.DisplayCustomizer2.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer2.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.DisplayCustomizer2.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer2.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer2.Name = "DisplayCustomizer2"
		Me.DisplayCustomizer2.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer2.TabIndex = 1
		'
		'TabPageDisplayDetailConventional
		'
		Me.TabPageDisplayDetailConventional.AutoScroll = True
		Me.TabPageDisplayDetailConventional.Controls.Add(Me.DisplayCustomizer3)
		Me.TabPageDisplayDetailConventional.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplayDetailConventional.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayDetailConventional.Name = "TabPageDisplayDetailConventional"
		Me.TabPageDisplayDetailConventional.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayDetailConventional.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplayDetailConventional.TabIndex = 2
		Me.TabPageDisplayDetailConventional.Text = "Detail Conventional"
		Me.TabPageDisplayDetailConventional.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer3
		'
		Me.DisplayCustomizer3.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer3.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer3.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer3.Name = "DisplayCustomizer3"
		Me.DisplayCustomizer3.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer3.TabIndex = 1
		'
		'TabPageDisplayDetailTrunk
		'
		Me.TabPageDisplayDetailTrunk.AutoScroll = True
		Me.TabPageDisplayDetailTrunk.Controls.Add(Me.DisplayCustomizer4)
		Me.TabPageDisplayDetailTrunk.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplayDetailTrunk.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayDetailTrunk.Name = "TabPageDisplayDetailTrunk"
		Me.TabPageDisplayDetailTrunk.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayDetailTrunk.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplayDetailTrunk.TabIndex = 3
		Me.TabPageDisplayDetailTrunk.Text = "Detail Trunk"
		Me.TabPageDisplayDetailTrunk.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer4
		'
		Me.DisplayCustomizer4.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer4.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer4.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer4.Name = "DisplayCustomizer4"
		Me.DisplayCustomizer4.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer4.TabIndex = 1
		'
		'TabPageDisplaySearchCloseCall
		'
		Me.TabPageDisplaySearchCloseCall.AutoScroll = True
		Me.TabPageDisplaySearchCloseCall.Controls.Add(Me.DisplayCustomizer5)
		Me.TabPageDisplaySearchCloseCall.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplaySearchCloseCall.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySearchCloseCall.Name = "TabPageDisplaySearchCloseCall"
		Me.TabPageDisplaySearchCloseCall.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplaySearchCloseCall.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplaySearchCloseCall.TabIndex = 4
		Me.TabPageDisplaySearchCloseCall.Text = "Search/Close Call"
		Me.TabPageDisplaySearchCloseCall.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer5
		'
		Me.DisplayCustomizer5.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer5.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer5.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer5.Name = "DisplayCustomizer5"
		Me.DisplayCustomizer5.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer5.TabIndex = 1
		'
		'TabPageDisplayWeather
		'
		Me.TabPageDisplayWeather.AutoScroll = True
		Me.TabPageDisplayWeather.Controls.Add(Me.DisplayCustomizer6)
		Me.TabPageDisplayWeather.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplayWeather.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayWeather.Name = "TabPageDisplayWeather"
		Me.TabPageDisplayWeather.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayWeather.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplayWeather.TabIndex = 5
		Me.TabPageDisplayWeather.Text = "Weather"
		Me.TabPageDisplayWeather.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer6
		'
		Me.DisplayCustomizer6.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer6.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer6.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer6.Name = "DisplayCustomizer6"
		Me.DisplayCustomizer6.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer6.TabIndex = 1
		'
		'TabPageDisplayToneOut
		'
		Me.TabPageDisplayToneOut.AutoScroll = True
		Me.TabPageDisplayToneOut.Controls.Add(Me.DisplayCustomizer7)
		Me.TabPageDisplayToneOut.Location = New System.Drawing.Point(4, 25)
		Me.TabPageDisplayToneOut.Margin = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayToneOut.Name = "TabPageDisplayToneOut"
		Me.TabPageDisplayToneOut.Padding = New System.Windows.Forms.Padding(4)
		Me.TabPageDisplayToneOut.Size = New System.Drawing.Size(1638, 777)
		Me.TabPageDisplayToneOut.TabIndex = 6
		Me.TabPageDisplayToneOut.Text = "Tone Out"
		Me.TabPageDisplayToneOut.UseVisualStyleBackColor = True
		'
		'DisplayCustomizer7
		'
		Me.DisplayCustomizer7.BackColor = System.Drawing.Color.Black
		Me.DisplayCustomizer7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DisplayCustomizer7.Location = New System.Drawing.Point(4, 4)
		Me.DisplayCustomizer7.Margin = New System.Windows.Forms.Padding(5)
		Me.DisplayCustomizer7.Name = "DisplayCustomizer7"
		Me.DisplayCustomizer7.Size = New System.Drawing.Size(615, 714)
		Me.DisplayCustomizer7.TabIndex = 1
		'
		'TabControlDisplayCustomizer
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.Controls.Add(Me.TabControl2)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.Name = "TabControlDisplayCustomizer"
		Me.Size = New System.Drawing.Size(2695, 875)
		Me.TabControl2.ResumeLayout(False)
		Me.TabPageDisplaySimpleConventional.ResumeLayout(False)
		Me.TabPageDisplaySimpleConventional.PerformLayout()
		Me.TabPageDisplaySimpleTrunk.ResumeLayout(False)
		Me.TabPageDisplayDetailConventional.ResumeLayout(False)
		Me.TabPageDisplayDetailTrunk.ResumeLayout(False)
		Me.TabPageDisplaySearchCloseCall.ResumeLayout(False)
		Me.TabPageDisplayWeather.ResumeLayout(False)
		Me.TabPageDisplayToneOut.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TabPageDisplaySimpleConventional As TabPage
	Friend WithEvents LabelOptionItem2 As DMLabel
	Friend WithEvents ComboBox1 As DMComboBox
	Friend WithEvents LabelOptionItem As DMLabel
	Friend WithEvents ColorPallet1 As ColorPallet
	Friend WithEvents TabPageDisplaySimpleTrunk As TabPage
	Friend WithEvents DisplayCustomizer2 As DisplayCustomizer
	Friend WithEvents TabPageDisplayDetailConventional As TabPage
	Friend WithEvents DisplayCustomizer3 As DisplayCustomizer
	Friend WithEvents TabPageDisplayDetailTrunk As TabPage
	Friend WithEvents DisplayCustomizer4 As DisplayCustomizer
	Friend WithEvents TabPageDisplaySearchCloseCall As TabPage
	Friend WithEvents DisplayCustomizer5 As DisplayCustomizer
	Friend WithEvents TabPageDisplayWeather As TabPage
	Friend WithEvents DisplayCustomizer6 As DisplayCustomizer
	Friend WithEvents TabPageDisplayToneOut As TabPage
	Friend WithEvents DisplayCustomizer7 As DisplayCustomizer
	Public WithEvents TabControl2 As DMTabControl
	Friend WithEvents DisplayCustomizer1 As DisplayCustomizer
	Friend WithEvents ButtonSetTestColors As DMButton
	Friend WithEvents ButtonCopyTo As DMButton
	Friend WithEvents ButtonResetDefault As DMButton
	Friend WithEvents ColorPallet2 As ColorPallet
End Class
