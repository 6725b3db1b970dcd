' Handles a button click that writes a 16-bit configuration value, read from sixteen per-bit text
' boxes, to a device over USB. It first selects conversion option 2 and runs WriteRegs_Click. It
' then builds one command string and sends it with SendCommandToUSB; the string is a fixed header
' followed by one token group per bit, from bit 15 down to bit 0. If that send succeeds, it labels
' the bit boxes and sends a second fixed command. In every case it then restores the earlier combo
' selection, runs WriteRegs_Click again and reports the result in the status bar.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports NationalInstruments.NI4882
Imports ZedGraph
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form

    Public Sub DDC264BGASREG_WriteCFG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DDC264BGASREG_WriteCFG.Click
        Dim storeconv As Short
        Dim USBResult As Short
        Dim ConfigData1 As String
        Dim ConfigData2 As String
        Dim CfgText As String
        Dim bytepos As Short
        Dim Bit_6 As Short
        Dim Bit_7 As Short
        Dim Bit_8 As Short
		
		
		' SelectedIndex is -1 when nothing is selected, and restoring -1 later clears the
		' selection. The saved value is put back whether or not the USB sends succeed.
		storeconv = ConvConfigCombo.SelectedIndex
		' Index 2 is selected before WriteRegs_Click so that this register write runs with that
		' conversion choice.
		ConvConfigCombo.SelectedIndex = 2
		
		WriteRegs_Click(eventSender, eventArgs)
		Wait_Time(100)
		
		'''Writes Config Data
		ConfigData1 = "0000 0000 0000 1100 1200 "
		' CfgText starts as two spaces and is passed to INT2HEXbyte for each bit, and its contents
		' are then placed after the "12" prefix.
		CfgText = "  "
		ConfigData2 = ""
		' Int(Val(...)) accepts loose text: Val reads the leading number, or gives 0 if there is
		' none, and Int rounds down. So "1.7" becomes 1, "abc" becomes 0 and "-0.5" becomes -1.
		bytepos = Int(Val(Bit15Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		' Each bit adds "12" plus CfgText, then "1101 1100". After all sixteen bits the string
		' holds the five-token header and sixteen three-token groups, with bit 15 first.
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit15Text.Text)), "0")
		bytepos = Int(Val(Bit14Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit14Text.Text)), "0")
		bytepos = Int(Val(Bit13Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit13Text.Text)), "0")
		bytepos = Int(Val(Bit12Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit13Text.Text)), "0")
		' Bits 11 to 9 use CInt instead, which throws InvalidCastException on non-numeric text and
		' rounds halves to even, so "1.5" and "2.5" both become 2.
		Bit_8 = CInt(Bit11Text.Text)
		Bit_7 = CInt(Bit10Text.Text)
		Bit_6 = CInt(Bit9Text.Text)
		Call INT2HEXbyte(Bit_8, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_8, "0")
		Call INT2HEXbyte(Bit_7, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_7, "0")
		Call INT2HEXbyte(Bit_6, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_6, "0")
		bytepos = Int(Val(Bit8Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit8Text.Text)), "0")
		bytepos = Int(Val(Bit7Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit7Text.Text)), "0")
		bytepos = Int(Val(Bit6Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit6Text.Text)), "0")
		bytepos = Int(Val(Bit5Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit5Text.Text)), "0")
		bytepos = Int(Val(Bit4Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit4Text.Text)), "0")
		bytepos = Int(Val(Bit3Text.Text))
		Call INT2HEXbyte(bytepos, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Int(Val(Bit3Text.Text)), "0")
		' Bit_8, Bit_7 and Bit_6 are reused here for bits 2, 1 and 0, with the same CInt
		' conversion.
		Bit_8 = CInt(Bit2Text.Text)
		Bit_7 = CInt(Bit1Text.Text)
		Bit_6 = CInt(Bit0Text.Text)
		Call INT2HEXbyte(Bit_8, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_8, "0")
		Call INT2HEXbyte(Bit_7, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_7, "0")
		Call INT2HEXbyte(Bit_6, CfgText)
		ConfigData1 = ConfigData1 & "12" & CfgText & " "
		ConfigData1 = ConfigData1 & "1101 1100 "
		ConfigData2 = ConfigData2 & VB6.Format(Bit_6, "0")
        ' A result of 0 counts as success here. Any other value skips the tooltip labelling and
        ' the second command.
        USBResult = SendCommandToUSB(ConfigData1)
		If USBResult = 0 Then
			MainStatusBar.Items.Item(1).Text = "Done writing CFG on 264"
            ToolTip1.SetToolTip(Bit15Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit14Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit13Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit12Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit11Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit10Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit9Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit8Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit7Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit6Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit5Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit4Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit3Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit2Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit1Text, "BGA SREG Mode")
            ToolTip1.SetToolTip(Bit0Text, "BGA SREG Mode")
            ' This fixed command is sent only after the configuration send succeeds. Its result
            ' replaces USBResult.
            ConfigData1 = "0000 0000 0000 1B00 1A00 D000"
			USBResult = SendCommandToUSB(ConfigData1)
		End If
		ConvConfigCombo.SelectedIndex = storeconv
		' Re-applies the restored conversion setting to the board, after a failed send too.
		WriteRegs_Click(eventSender, eventArgs)
		Wait_Time(100)
		' USBResult holds the result of the last send that ran: the configuration send if it
		' failed, otherwise the fixed follow-up command.
		If USBResult = 0 Then
			MainStatusBar.Items.Item(1).Text = "Done reading CFG register"
			MainStatusBar.Items.Item(1).Text = "Wrote Config Register Data"
		Else
			MainStatusBar.Items.Item(1).Text = "Error Writing Config Register"
		End If
		
	End Sub


End Class
