Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart3()
		Me.CLKduty.Location = New System.Drawing.Point(207, 117)
		Me.CLKduty.Name = "CLKduty"
		Me.CLKduty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CLKduty.Size = New System.Drawing.Size(90, 22)
		Me.CLKduty.TabIndex = 197
		Me.CLKduty.Text = "xxxxx %"
		Me.CLKduty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'PlotFPGASignalsMain
		'
		Me.PlotFPGASignalsMain.Location = New System.Drawing.Point(314, 346)
		Me.PlotFPGASignalsMain.Name = "PlotFPGASignalsMain"
		Me.PlotFPGASignalsMain.Size = New System.Drawing.Size(366, 22)
		Me.PlotFPGASignalsMain.TabIndex = 20
		Me.PlotFPGASignalsMain.Text = "Update Plot"
		Me.PlotFPGASignalsMain.UseVisualStyleBackColor = True
		'
		'ZGfosM
		'
		Me.ZGfosM.Location = New System.Drawing.Point(314, 7)
		Me.ZGfosM.Name = "ZGfosM"
		Me.ZGfosM.ScrollGrace = 0.0R
		Me.ZGfosM.ScrollMaxX = 0.0R
		Me.ZGfosM.ScrollMaxY = 0.0R
		Me.ZGfosM.ScrollMaxY2 = 0.0R
		Me.ZGfosM.ScrollMinX = 0.0R
		Me.ZGfosM.ScrollMinY = 0.0R
		Me.ZGfosM.ScrollMinY2 = 0.0R
		Me.ZGfosM.Size = New System.Drawing.Size(366, 338)
		Me.ZGfosM.TabIndex = 146
		'
		'DDC264CFGRegBox
		'
		Me.DDC264CFGRegBox.Controls.Add(Me.DieIDText)
		Me.DDC264CFGRegBox.Controls.Add(Me.DieIDLabel)
		Me.DDC264CFGRegBox.Controls.Add(Me.WriteVerfCFGFast)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit0Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit8Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.DDC232C_output_sel)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit4Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit12Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit1Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit9Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit5Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit13Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit2Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit10Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit6Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit14Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit3Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit11Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit7Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit15Text)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit0Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit1Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit2Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit3Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit4Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit5Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit6Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit7Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit0Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit1Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit2Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit3Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit4Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit5Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit6Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit7Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit8Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit8Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit9Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit10Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit9Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit11Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit10Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit12Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit11Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit13Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit12Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit14Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit13Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit15Name)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit14Label)
		Me.DDC264CFGRegBox.Controls.Add(Me.Bit15Label)
		Me.DDC264CFGRegBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DDC264CFGRegBox.Location = New System.Drawing.Point(5, 368)
		Me.DDC264CFGRegBox.Name = "DDC264CFGRegBox"
		Me.DDC264CFGRegBox.Size = New System.Drawing.Size(561, 152)
		Me.DDC264CFGRegBox.TabIndex = 145
		Me.DDC264CFGRegBox.TabStop = False
		Me.DDC264CFGRegBox.Text = "DDC Configuration Register (Double-Click to Change)"
		'
		'DieIDText
		'
		Me.DieIDText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.DieIDText.Location = New System.Drawing.Point(343, 119)
		Me.DieIDText.Name = "DieIDText"
		Me.DieIDText.Size = New System.Drawing.Size(132, 20)
		Me.DieIDText.TabIndex = 127
		Me.DieIDText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'DieIDLabel
		'
		Me.DieIDLabel.Location = New System.Drawing.Point(277, 119)
		Me.DieIDLabel.Name = "DieIDLabel"
		Me.DieIDLabel.Size = New System.Drawing.Size(66, 21)
		Me.DieIDLabel.TabIndex = 126
		Me.DieIDLabel.Text = "Die ID:"
		Me.DieIDLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'WriteVerfCFGFast
		'
		Me.WriteVerfCFGFast.Location = New System.Drawing.Point(13, 119)
		Me.WriteVerfCFGFast.Name = "WriteVerfCFGFast"
		Me.WriteVerfCFGFast.Size = New System.Drawing.Size(264, 21)
		Me.WriteVerfCFGFast.TabIndex = 11
		Me.WriteVerfCFGFast.Text = "Write CFG / Verify CFG"
		Me.WriteVerfCFGFast.UseVisualStyleBackColor = True
		'
		'Bit0Text
		'
		Me.Bit0Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit0Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit0Text.Location = New System.Drawing.Point(475, 101)
		Me.Bit0Text.Name = "Bit0Text"
		Me.Bit0Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit0Text.TabIndex = 10
		Me.Bit0Text.Text = "0"
		Me.Bit0Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit8Text
		'
		Me.Bit8Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit8Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit8Text.Location = New System.Drawing.Point(475, 52)
		Me.Bit8Text.Name = "Bit8Text"
		Me.Bit8Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit8Text.TabIndex = 10
		Me.Bit8Text.Text = "0"
		Me.Bit8Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'DDC232C_output_sel
		'
		Me.DDC232C_output_sel.BackColor = System.Drawing.SystemColors.Control
		Me.DDC232C_output_sel.Cursor = System.Windows.Forms.Cursors.Default
		Me.DDC232C_output_sel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DDC232C_output_sel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DDC232C_output_sel.Location = New System.Drawing.Point(477, 120)
		Me.DDC232C_output_sel.Name = "DDC232C_output_sel"
		Me.DDC232C_output_sel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DDC232C_output_sel.Size = New System.Drawing.Size(88, 17)
		Me.DDC232C_output_sel.TabIndex = 39
		Me.DDC232C_output_sel.Text = "Write 16 bits"
		Me.DDC232C_output_sel.UseVisualStyleBackColor = False
		Me.DDC232C_output_sel.Visible = False
		'
		'Bit4Text
		'
		Me.Bit4Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit4Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit4Text.Location = New System.Drawing.Point(211, 101)
		Me.Bit4Text.Name = "Bit4Text"
		Me.Bit4Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit4Text.TabIndex = 10
		Me.Bit4Text.Text = "0"
		Me.Bit4Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit12Text
		'
		Me.Bit12Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit12Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit12Text.Location = New System.Drawing.Point(211, 52)
		Me.Bit12Text.Name = "Bit12Text"
		Me.Bit12Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit12Text.TabIndex = 10
		Me.Bit12Text.Text = "0"
		Me.Bit12Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit1Text
		'
		Me.Bit1Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit1Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit1Text.Location = New System.Drawing.Point(409, 101)
		Me.Bit1Text.Name = "Bit1Text"
		Me.Bit1Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit1Text.TabIndex = 10
		Me.Bit1Text.Text = "0"
		Me.Bit1Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit9Text
		'
		Me.Bit9Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit9Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit9Text.Location = New System.Drawing.Point(409, 52)
		Me.Bit9Text.Name = "Bit9Text"
		Me.Bit9Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit9Text.TabIndex = 10
		Me.Bit9Text.Text = "0"
		Me.Bit9Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit5Text
		'
		Me.Bit5Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit5Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit5Text.Location = New System.Drawing.Point(145, 101)
		Me.Bit5Text.Name = "Bit5Text"
		Me.Bit5Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit5Text.TabIndex = 10
		Me.Bit5Text.Text = "0"
		Me.Bit5Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit13Text
		'
		Me.Bit13Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit13Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit13Text.Location = New System.Drawing.Point(145, 52)
		Me.Bit13Text.Name = "Bit13Text"
		Me.Bit13Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit13Text.TabIndex = 10
		Me.Bit13Text.Text = "0"
		Me.Bit13Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit2Text
		'
		Me.Bit2Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit2Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit2Text.Location = New System.Drawing.Point(343, 101)
		Me.Bit2Text.Name = "Bit2Text"
		Me.Bit2Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit2Text.TabIndex = 10
		Me.Bit2Text.Text = "0"
		Me.Bit2Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit10Text
		'
		Me.Bit10Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit10Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit10Text.Location = New System.Drawing.Point(343, 52)
		Me.Bit10Text.Name = "Bit10Text"
		Me.Bit10Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit10Text.TabIndex = 10
		Me.Bit10Text.Text = "0"
		Me.Bit10Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit6Text
		'
		Me.Bit6Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit6Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit6Text.Location = New System.Drawing.Point(79, 101)
		Me.Bit6Text.Name = "Bit6Text"
		Me.Bit6Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit6Text.TabIndex = 10
		Me.Bit6Text.Text = "0"
		Me.Bit6Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit14Text
		'
		Me.Bit14Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit14Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit14Text.Location = New System.Drawing.Point(79, 52)
		Me.Bit14Text.Name = "Bit14Text"
		Me.Bit14Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit14Text.TabIndex = 10
		Me.Bit14Text.Text = "0"
		Me.Bit14Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit3Text
		'
		Me.Bit3Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit3Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit3Text.Location = New System.Drawing.Point(277, 101)
		Me.Bit3Text.Name = "Bit3Text"
		Me.Bit3Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit3Text.TabIndex = 10
		Me.Bit3Text.Text = "0"
		Me.Bit3Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit11Text
		'
		Me.Bit11Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit11Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit11Text.Location = New System.Drawing.Point(277, 52)
		Me.Bit11Text.Name = "Bit11Text"
		Me.Bit11Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit11Text.TabIndex = 10
		Me.Bit11Text.Text = "0"
		Me.Bit11Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit7Text
		'
		Me.Bit7Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit7Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit7Text.Location = New System.Drawing.Point(13, 101)
		Me.Bit7Text.Name = "Bit7Text"
		Me.Bit7Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit7Text.TabIndex = 10
		Me.Bit7Text.Text = "0"
		Me.Bit7Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit15Text
		'
		Me.Bit15Text.BackColor = System.Drawing.SystemColors.Window
		Me.Bit15Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit15Text.ForeColor = System.Drawing.Color.Black
		Me.Bit15Text.Location = New System.Drawing.Point(13, 52)
		Me.Bit15Text.Name = "Bit15Text"
		Me.Bit15Text.Size = New System.Drawing.Size(66, 16)
		Me.Bit15Text.TabIndex = 10
		Me.Bit15Text.Text = "0"
		Me.Bit15Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit0Name
		'
		Me.Bit0Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit0Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit0Name.Location = New System.Drawing.Point(475, 85)
		Me.Bit0Name.Name = "Bit0Name"
		Me.Bit0Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit0Name.TabIndex = 7
		Me.Bit0Name.Text = "0"
		Me.Bit0Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit1Name
		'
		Me.Bit1Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit1Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit1Name.Location = New System.Drawing.Point(409, 85)
		Me.Bit1Name.Name = "Bit1Name"
		Me.Bit1Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit1Name.TabIndex = 6
		Me.Bit1Name.Text = "0"
		Me.Bit1Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit2Name
		'
		Me.Bit2Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit2Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit2Name.Location = New System.Drawing.Point(343, 85)
		Me.Bit2Name.Name = "Bit2Name"
		Me.Bit2Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit2Name.TabIndex = 9
		Me.Bit2Name.Text = "0"
		Me.Bit2Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit3Name
		'
		Me.Bit3Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit3Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit3Name.Location = New System.Drawing.Point(277, 85)
		Me.Bit3Name.Name = "Bit3Name"
		Me.Bit3Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit3Name.TabIndex = 8
		Me.Bit3Name.Text = "0"
		Me.Bit3Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit4Name
		'
		Me.Bit4Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit4Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit4Name.Location = New System.Drawing.Point(211, 85)
		Me.Bit4Name.Name = "Bit4Name"
		Me.Bit4Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit4Name.TabIndex = 3
		Me.Bit4Name.Text = "0"
		Me.Bit4Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit5Name
		'
		Me.Bit5Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit5Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit5Name.Location = New System.Drawing.Point(145, 85)
		Me.Bit5Name.Name = "Bit5Name"
		Me.Bit5Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit5Name.TabIndex = 2
		Me.Bit5Name.Text = "0"
		Me.Bit5Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit6Name
		'
		Me.Bit6Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit6Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit6Name.Location = New System.Drawing.Point(79, 85)
		Me.Bit6Name.Name = "Bit6Name"
		Me.Bit6Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit6Name.TabIndex = 5
		Me.Bit6Name.Text = "0"
		Me.Bit6Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit7Name
		'
		Me.Bit7Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit7Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit7Name.Location = New System.Drawing.Point(13, 85)
		Me.Bit7Name.Name = "Bit7Name"
		Me.Bit7Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit7Name.TabIndex = 4
		Me.Bit7Name.Text = "0"
		Me.Bit7Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit0Label
		'
		Me.Bit0Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit0Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit0Label.Location = New System.Drawing.Point(475, 69)
		Me.Bit0Label.Name = "Bit0Label"
		Me.Bit0Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit0Label.TabIndex = 0
		Me.Bit0Label.Text = "Bit 0"
		Me.Bit0Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit1Label
		'
		Me.Bit1Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit1Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit1Label.Location = New System.Drawing.Point(409, 69)
		Me.Bit1Label.Name = "Bit1Label"
		Me.Bit1Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit1Label.TabIndex = 0
		Me.Bit1Label.Text = "Bit 1"
		Me.Bit1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit2Label
		'
		Me.Bit2Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit2Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit2Label.Location = New System.Drawing.Point(343, 69)
		Me.Bit2Label.Name = "Bit2Label"
		Me.Bit2Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit2Label.TabIndex = 0
		Me.Bit2Label.Text = "Bit 2"
		Me.Bit2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit3Label
		'
		Me.Bit3Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit3Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit3Label.Location = New System.Drawing.Point(277, 69)
		Me.Bit3Label.Name = "Bit3Label"
		Me.Bit3Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit3Label.TabIndex = 0
		Me.Bit3Label.Text = "Bit 3"
		Me.Bit3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit4Label
		'
		Me.Bit4Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit4Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit4Label.Location = New System.Drawing.Point(211, 69)
		Me.Bit4Label.Name = "Bit4Label"
		Me.Bit4Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit4Label.TabIndex = 0
		Me.Bit4Label.Text = "Bit 4"
		Me.Bit4Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit5Label
		'
		Me.Bit5Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit5Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit5Label.Location = New System.Drawing.Point(145, 69)
		Me.Bit5Label.Name = "Bit5Label"
		Me.Bit5Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit5Label.TabIndex = 0
		Me.Bit5Label.Text = "Bit 5"
		Me.Bit5Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit6Label
		'
		Me.Bit6Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit6Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit6Label.Location = New System.Drawing.Point(79, 69)
		Me.Bit6Label.Name = "Bit6Label"
		Me.Bit6Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit6Label.TabIndex = 0
		Me.Bit6Label.Text = "Bit 6"
		Me.Bit6Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit7Label
		'
		Me.Bit7Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit7Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit7Label.Location = New System.Drawing.Point(13, 69)
		Me.Bit7Label.Name = "Bit7Label"
		Me.Bit7Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit7Label.TabIndex = 0
		Me.Bit7Label.Text = "Bit 7"
		Me.Bit7Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit8Name
		'
		Me.Bit8Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit8Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit8Name.Location = New System.Drawing.Point(475, 36)
		Me.Bit8Name.Name = "Bit8Name"
		Me.Bit8Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit8Name.TabIndex = 0
		Me.Bit8Name.Text = "0"
		Me.Bit8Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit8Label
		'
		Me.Bit8Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit8Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit8Label.Location = New System.Drawing.Point(475, 20)
		Me.Bit8Label.Name = "Bit8Label"
		Me.Bit8Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit8Label.TabIndex = 0
		Me.Bit8Label.Text = "Bit 8"
		Me.Bit8Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit9Name
		'
		Me.Bit9Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit9Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit9Name.Location = New System.Drawing.Point(409, 36)
		Me.Bit9Name.Name = "Bit9Name"
		Me.Bit9Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit9Name.TabIndex = 0
		Me.Bit9Name.Text = "0"
		Me.Bit9Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit10Name
		'
		Me.Bit10Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit10Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit10Name.Location = New System.Drawing.Point(343, 36)
		Me.Bit10Name.Name = "Bit10Name"
		Me.Bit10Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit10Name.TabIndex = 0
		Me.Bit10Name.Text = "0"
		Me.Bit10Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit9Label
		'
		Me.Bit9Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit9Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit9Label.Location = New System.Drawing.Point(409, 20)
		Me.Bit9Label.Name = "Bit9Label"
		Me.Bit9Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit9Label.TabIndex = 0
		Me.Bit9Label.Text = "Bit 9"
		Me.Bit9Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit11Name
		'
		Me.Bit11Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit11Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit11Name.Location = New System.Drawing.Point(277, 36)
		Me.Bit11Name.Name = "Bit11Name"
		Me.Bit11Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit11Name.TabIndex = 0
		Me.Bit11Name.Text = "0"
		Me.Bit11Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit10Label
		'
		Me.Bit10Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit10Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit10Label.Location = New System.Drawing.Point(343, 20)
		Me.Bit10Label.Name = "Bit10Label"
		Me.Bit10Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit10Label.TabIndex = 0
		Me.Bit10Label.Text = "Bit 10"
		Me.Bit10Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit12Name
		'
		Me.Bit12Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit12Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit12Name.Location = New System.Drawing.Point(211, 36)
		Me.Bit12Name.Name = "Bit12Name"
		Me.Bit12Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit12Name.TabIndex = 0
		Me.Bit12Name.Text = "0"
		Me.Bit12Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit11Label
		'
		Me.Bit11Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit11Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit11Label.Location = New System.Drawing.Point(277, 20)
		Me.Bit11Label.Name = "Bit11Label"
		Me.Bit11Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit11Label.TabIndex = 0
		Me.Bit11Label.Text = "Bit 11"
		Me.Bit11Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit13Name
		'
		Me.Bit13Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit13Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit13Name.Location = New System.Drawing.Point(145, 36)
		Me.Bit13Name.Name = "Bit13Name"
		Me.Bit13Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit13Name.TabIndex = 0
		Me.Bit13Name.Text = "0"
		Me.Bit13Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit12Label
		'
		Me.Bit12Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit12Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit12Label.Location = New System.Drawing.Point(211, 20)
		Me.Bit12Label.Name = "Bit12Label"
		Me.Bit12Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit12Label.TabIndex = 0
		Me.Bit12Label.Text = "Bit 12"
		Me.Bit12Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit14Name
		'
		Me.Bit14Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit14Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit14Name.Location = New System.Drawing.Point(79, 36)
		Me.Bit14Name.Name = "Bit14Name"
		Me.Bit14Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit14Name.TabIndex = 0
		Me.Bit14Name.Text = "0"
		Me.Bit14Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit13Label
		'
		Me.Bit13Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit13Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit13Label.Location = New System.Drawing.Point(145, 20)
		Me.Bit13Label.Name = "Bit13Label"
		Me.Bit13Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit13Label.TabIndex = 0
		Me.Bit13Label.Text = "Bit 13"
		Me.Bit13Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit15Name
		'
		Me.Bit15Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit15Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit15Name.Location = New System.Drawing.Point(13, 36)
		Me.Bit15Name.Name = "Bit15Name"
		Me.Bit15Name.Size = New System.Drawing.Size(66, 16)
		Me.Bit15Name.TabIndex = 0
		Me.Bit15Name.Text = "0"
		Me.Bit15Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit14Label
		'
		Me.Bit14Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit14Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit14Label.Location = New System.Drawing.Point(79, 20)
		Me.Bit14Label.Name = "Bit14Label"
		Me.Bit14Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit14Label.TabIndex = 0
		Me.Bit14Label.Text = "Bit 14"
		Me.Bit14Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Bit15Label
		'
		Me.Bit15Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Bit15Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Bit15Label.Location = New System.Drawing.Point(13, 20)
		Me.Bit15Label.Name = "Bit15Label"
		Me.Bit15Label.Size = New System.Drawing.Size(66, 16)
		Me.Bit15Label.TabIndex = 0
		Me.Bit15Label.Text = "Bit 15"
		Me.Bit15Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_MainTab_TabPage1
		'
		Me._MainTab_TabPage1.Controls.Add(Me.SummaryFrame)
		Me._MainTab_TabPage1.ForeColor = System.Drawing.Color.Black
		Me._MainTab_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._MainTab_TabPage1.Name = "_MainTab_TabPage1"
		Me._MainTab_TabPage1.Size = New System.Drawing.Size(686, 560)
		Me._MainTab_TabPage1.TabIndex = 1
		Me._MainTab_TabPage1.Text = "Data Summary"
		Me._MainTab_TabPage1.UseVisualStyleBackColor = True
		'
		'SummaryFrame
		'
		Me.SummaryFrame.BackColor = System.Drawing.SystemColors.Control
		Me.SummaryFrame.Controls.Add(Me.SummaryList)
		Me.SummaryFrame.Controls.Add(Me.SummaryList2)
		Me.SummaryFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SummaryFrame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SummaryFrame.Location = New System.Drawing.Point(6, 24)
		Me.SummaryFrame.Name = "SummaryFrame"
		Me.SummaryFrame.Padding = New System.Windows.Forms.Padding(0)
		Me.SummaryFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SummaryFrame.Size = New System.Drawing.Size(658, 553)
		Me.SummaryFrame.TabIndex = 82
		Me.SummaryFrame.TabStop = False
		Me.SummaryFrame.Text = "Channel Output Summary"
		'
		'SummaryList
		'
		Me.SummaryList.BackColor = System.Drawing.SystemColors.Window
		Me.SummaryList.Cursor = System.Windows.Forms.Cursors.Default
		Me.SummaryList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SummaryList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SummaryList.ItemHeight = 14
		Me.SummaryList.Location = New System.Drawing.Point(3, 15)
		Me.SummaryList.Name = "SummaryList"
		Me.SummaryList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SummaryList.Size = New System.Drawing.Size(322, 522)
		Me.SummaryList.TabIndex = 84
		'
		'SummaryList2
		'
		Me.SummaryList2.BackColor = System.Drawing.SystemColors.Window
		Me.SummaryList2.Cursor = System.Windows.Forms.Cursors.Default
		Me.SummaryList2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SummaryList2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.SummaryList2.ItemHeight = 14
		Me.SummaryList2.Location = New System.Drawing.Point(330, 15)
		Me.SummaryList2.Name = "SummaryList2"
		Me.SummaryList2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SummaryList2.Size = New System.Drawing.Size(316, 522)
		Me.SummaryList2.TabIndex = 83
		'
		'_MainTab_TabPage2
		'
		Me._MainTab_TabPage2.Controls.Add(Me.AdvancedConfigGroupBox)
		Me._MainTab_TabPage2.Controls.Add(Me.SummaryList3)
		Me._MainTab_TabPage2.ForeColor = System.Drawing.Color.Black
		Me._MainTab_TabPage2.Location = New System.Drawing.Point(4, 22)
		Me._MainTab_TabPage2.Name = "_MainTab_TabPage2"
		Me._MainTab_TabPage2.Size = New System.Drawing.Size(686, 560)
		Me._MainTab_TabPage2.TabIndex = 2
		Me._MainTab_TabPage2.Text = "Grouped Data Summary"
		Me._MainTab_TabPage2.UseVisualStyleBackColor = True
		'
		'AdvancedConfigGroupBox
		'
		Me.AdvancedConfigGroupBox.Controls.Add(Me.UsePowerCycleRecovery)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.RinText)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label2)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CsenText)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label1)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.TakeSave)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.UsingCapBoard)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.ResetEveryWriteCFG)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.InputRelayBox)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.WorkingDirBox)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.DDC264BGASREG_WriteCFG)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.WriteVerfCFG)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Frame1)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.RamAddress)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CLKCONVSkew)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CLKsAroundCONV)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.WriteRegsGoNonCont)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.NonContSel)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.RamAddressLabel)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CONVLowWait)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CONVHighWait)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.ConvHighWaitLbl)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.DCLKGapBox)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.ConvLowWaitLbl)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.CLKCONVSkewBox)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label6)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.ResetCONV)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label5)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label20)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label21)
		Me.AdvancedConfigGroupBox.Controls.Add(Me.Label22)
		Me.AdvancedConfigGroupBox.Location = New System.Drawing.Point(16, 26)
		Me.AdvancedConfigGroupBox.Name = "AdvancedConfigGroupBox"
		Me.AdvancedConfigGroupBox.Size = New System.Drawing.Size(653, 428)
		Me.AdvancedConfigGroupBox.TabIndex = 213
		Me.AdvancedConfigGroupBox.TabStop = False
		Me.AdvancedConfigGroupBox.Text = "Advanced Configuration (Internal)"
		'
		'UsePowerCycleRecovery
		'
		Me.UsePowerCycleRecovery.AutoSize = True
		Me.UsePowerCycleRecovery.Checked = True
		Me.UsePowerCycleRecovery.CheckState = System.Windows.Forms.CheckState.Checked
		Me.UsePowerCycleRecovery.Location = New System.Drawing.Point(329, 387)
		Me.UsePowerCycleRecovery.Name = "UsePowerCycleRecovery"
		Me.UsePowerCycleRecovery.Size = New System.Drawing.Size(160, 18)
		Me.UsePowerCycleRecovery.TabIndex = 217
		Me.UsePowerCycleRecovery.Text = "Use Power Cycle Recovery"
		Me.UsePowerCycleRecovery.UseVisualStyleBackColor = True
		'
		'RinText
		'
		Me.RinText.Location = New System.Drawing.Point(385, 335)
		Me.RinText.Name = "RinText"
		Me.RinText.Size = New System.Drawing.Size(100, 20)
		Me.RinText.TabIndex = 216
		Me.RinText.Text = "10"
		Me.RinText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(320, 338)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(64, 14)
		Me.Label2.TabIndex = 215
		Me.Label2.Text = "Rin (Mohm):"
		'
		'CsenText
		'
		Me.CsenText.Location = New System.Drawing.Point(385, 313)
		Me.CsenText.Name = "CsenText"
		Me.CsenText.Size = New System.Drawing.Size(100, 20)
		Me.CsenText.TabIndex = 216
		Me.CsenText.Text = "0pF"
		Me.CsenText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(354, 315)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(35, 14)
		Me.Label1.TabIndex = 215
		Me.Label1.Text = "Csen:"
		'
		'TakeSave
		'
		Me.TakeSave.BackColor = System.Drawing.SystemColors.Control
		Me.TakeSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.TakeSave.Enabled = False
		Me.TakeSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TakeSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TakeSave.Location = New System.Drawing.Point(540, 19)
		Me.TakeSave.Name = "TakeSave"
		Me.TakeSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TakeSave.Size = New System.Drawing.Size(100, 21)
		Me.TakeSave.TabIndex = 214
		Me.TakeSave.Text = "Take/Save"
		Me.TakeSave.UseVisualStyleBackColor = False
		'
		'UsingCapBoard
		'
		Me.UsingCapBoard.AutoSize = True
		Me.UsingCapBoard.Location = New System.Drawing.Point(353, 293)
		Me.UsingCapBoard.Name = "UsingCapBoard"
		Me.UsingCapBoard.Size = New System.Drawing.Size(194, 18)
		Me.UsingCapBoard.TabIndex = 213
		Me.UsingCapBoard.Text = "Using 256 channel capacitor board"
		Me.UsingCapBoard.UseVisualStyleBackColor = True
		'
		'ResetEveryWriteCFG
		'
		Me.ResetEveryWriteCFG.Location = New System.Drawing.Point(261, 221)
		Me.ResetEveryWriteCFG.Name = "ResetEveryWriteCFG"
		Me.ResetEveryWriteCFG.Size = New System.Drawing.Size(130, 33)
		Me.ResetEveryWriteCFG.TabIndex = 41
		Me.ResetEveryWriteCFG.Text = "Reset when writing CFG register"
		Me.ResetEveryWriteCFG.UseVisualStyleBackColor = True
		'
		'InputRelayBox
		'
		Me.InputRelayBox.Controls.Add(Me.OpenRelay)
		Me.InputRelayBox.Controls.Add(Me.CloseRelay)
		Me.InputRelayBox.Location = New System.Drawing.Point(232, 82)
		Me.InputRelayBox.Name = "InputRelayBox"
		Me.InputRelayBox.Size = New System.Drawing.Size(149, 49)
		Me.InputRelayBox.TabIndex = 141
		Me.InputRelayBox.TabStop = False
		Me.InputRelayBox.Text = "Input Relay"
		'
		'OpenRelay
		'
		Me.OpenRelay.Location = New System.Drawing.Point(76, 17)
		Me.OpenRelay.Name = "OpenRelay"
		Me.OpenRelay.Size = New System.Drawing.Size(60, 21)
		Me.OpenRelay.TabIndex = 46
		Me.OpenRelay.Text = "Open"
		Me.OpenRelay.UseVisualStyleBackColor = True
		'
		'CloseRelay
		'
		Me.CloseRelay.Location = New System.Drawing.Point(12, 17)
		Me.CloseRelay.Name = "CloseRelay"
		Me.CloseRelay.Size = New System.Drawing.Size(60, 21)
		Me.CloseRelay.TabIndex = 45
		Me.CloseRelay.Text = "Close"
		Me.CloseRelay.UseVisualStyleBackColor = True
		'
		'WorkingDirBox
		'
		Me.WorkingDirBox.Controls.Add(Me.BrowseToNewWorkingDir)
		Me.WorkingDirBox.Controls.Add(Me.WorkingDirText)
		Me.WorkingDirBox.Location = New System.Drawing.Point(10, 333)
		Me.WorkingDirBox.Name = "WorkingDirBox"
		Me.WorkingDirBox.Size = New System.Drawing.Size(278, 83)
		Me.WorkingDirBox.TabIndex = 212
		Me.WorkingDirBox.TabStop = False
		Me.WorkingDirBox.Text = "Working Directory"
		'
		'BrowseToNewWorkingDir
		'
		Me.BrowseToNewWorkingDir.Location = New System.Drawing.Point(8, 44)
		Me.BrowseToNewWorkingDir.Name = "BrowseToNewWorkingDir"
		Me.BrowseToNewWorkingDir.Size = New System.Drawing.Size(72, 24)
		Me.BrowseToNewWorkingDir.TabIndex = 49
		Me.BrowseToNewWorkingDir.Text = "Browse..."
		Me.BrowseToNewWorkingDir.UseVisualStyleBackColor = True
		'
		'WorkingDirText
		'
		Me.WorkingDirText.Enabled = False
		Me.WorkingDirText.Location = New System.Drawing.Point(8, 22)
		Me.WorkingDirText.Name = "WorkingDirText"
		Me.WorkingDirText.Size = New System.Drawing.Size(261, 20)
		Me.WorkingDirText.TabIndex = 48
		'
		'DDC264BGASREG_WriteCFG
		'
		Me.DDC264BGASREG_WriteCFG.BackColor = System.Drawing.SystemColors.Control
		Me.DDC264BGASREG_WriteCFG.Cursor = System.Windows.Forms.Cursors.Default
		Me.DDC264BGASREG_WriteCFG.Enabled = False
		Me.DDC264BGASREG_WriteCFG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DDC264BGASREG_WriteCFG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DDC264BGASREG_WriteCFG.Location = New System.Drawing.Point(262, 136)
		Me.DDC264BGASREG_WriteCFG.Name = "DDC264BGASREG_WriteCFG"
		Me.DDC264BGASREG_WriteCFG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DDC264BGASREG_WriteCFG.Size = New System.Drawing.Size(84, 55)
		Me.DDC264BGASREG_WriteCFG.TabIndex = 23
		Me.DDC264BGASREG_WriteCFG.Text = "DDC264 BGA SREG Mode - Write CFG"
		Me.DDC264BGASREG_WriteCFG.UseVisualStyleBackColor = False
		'
		'WriteVerfCFG
		'
		Me.WriteVerfCFG.BackColor = System.Drawing.SystemColors.Control
		Me.WriteVerfCFG.Cursor = System.Windows.Forms.Cursors.Default
		Me.WriteVerfCFG.Enabled = False
		Me.WriteVerfCFG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.WriteVerfCFG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.WriteVerfCFG.Location = New System.Drawing.Point(350, 137)
		Me.WriteVerfCFG.Name = "WriteVerfCFG"
		Me.WriteVerfCFG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.WriteVerfCFG.Size = New System.Drawing.Size(84, 55)
		Me.WriteVerfCFG.TabIndex = 23
		Me.WriteVerfCFG.Text = "Write CFG / Verify CFG Slow"
		Me.WriteVerfCFG.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.UsingMultipleMotherboards)
		Me.Frame1.Controls.Add(Me.ScanForMotherboards)
		Me.Frame1.Controls.Add(Me.MotherboardCombo)
		Me.Frame1.Controls.Add(Me.Label23)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(439, 139)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(201, 83)
		Me.Frame1.TabIndex = 140
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Motherboard"
		'
		'UsingMultipleMotherboards
		'
		Me.UsingMultipleMotherboards.BackColor = System.Drawing.SystemColors.Control
		Me.UsingMultipleMotherboards.Cursor = System.Windows.Forms.Cursors.Default
		Me.UsingMultipleMotherboards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UsingMultipleMotherboards.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UsingMultipleMotherboards.Location = New System.Drawing.Point(7, 14)
		Me.UsingMultipleMotherboards.Name = "UsingMultipleMotherboards"
		Me.UsingMultipleMotherboards.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.UsingMultipleMotherboards.Size = New System.Drawing.Size(190, 20)
		Me.UsingMultipleMotherboards.TabIndex = 42
		Me.UsingMultipleMotherboards.Text = "Using Multiple Motherboards?"
		Me.UsingMultipleMotherboards.UseVisualStyleBackColor = False
		'
		'ScanForMotherboards
		'
		Me.ScanForMotherboards.BackColor = System.Drawing.SystemColors.Control
		Me.ScanForMotherboards.Cursor = System.Windows.Forms.Cursors.Default
		Me.ScanForMotherboards.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ScanForMotherboards.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ScanForMotherboards.Location = New System.Drawing.Point(7, 34)
		Me.ScanForMotherboards.Name = "ScanForMotherboards"
		Me.ScanForMotherboards.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ScanForMotherboards.Size = New System.Drawing.Size(190, 21)
		Me.ScanForMotherboards.TabIndex = 44
		Me.ScanForMotherboards.Text = "Scan for Motherboards"
		Me.ScanForMotherboards.UseVisualStyleBackColor = False
		'
		'MotherboardCombo
		'
		Me.MotherboardCombo.BackColor = System.Drawing.SystemColors.Window
		Me.MotherboardCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.MotherboardCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MotherboardCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.MotherboardCombo.Location = New System.Drawing.Point(147, 55)
		Me.MotherboardCombo.Name = "MotherboardCombo"
		Me.MotherboardCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.MotherboardCombo.Size = New System.Drawing.Size(50, 22)
		Me.MotherboardCombo.TabIndex = 43
		Me.MotherboardCombo.Text = "0"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
