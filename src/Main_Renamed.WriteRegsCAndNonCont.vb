' Builds a 256-byte register image from the form's timing and configuration fields and writes it
' to the FPGA over USB, then checks the values read back against the form. Each numeric field is
' range-checked; an out-of-range value is replaced by a default, and that default is also written
' back into the field. Multi-byte values are split most significant byte first. WriteRegsC_Click
' sends a command chosen by daughter-card type, fills ToFile, marks each filled byte in DoRead and
' calls USBmod.WriteFPGARegsC, which returns the read-back bytes in FromFile. The second handler
' edits form fields and calls WriteRegs_Click four times in a fixed order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form

    Public Sub WriteRegsC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteRegsC.Click
        Dim CmdResult As Integer
        Dim WriteResult As Integer

        Dim Addr(0) As Short
        ' Index 0..255 gives 256 entries per array. ToFile holds the bytes to send and FromFile
        ' receives the read-back bytes. DoRead is set to 1 for every byte this method fills.
        Dim ToFile(255), FromFile(255), DoRead(255) As Integer
        Dim nBytes As Integer
        Dim TempInt As Integer

        ' Set True up front and cleared only on the error path, so a successful run leaves it
        ' True.
        GlobalVars.FPGARegsOk = True

        ' Only these three card names select 264 bytes and command "2201"; any other selection
        ' uses 232 bytes and "2202". A nonzero command result jumps straight to error1 without
        ' writing anything.
        If VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Daughter Card (internal)" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Single Die TQFP Daughter Card (Internal)" Then
            nBytes = 264
            CmdResult = USBmod.SendCommandToUSB("0000 0000 2201")
            If CmdResult <> 0 Then GoTo error1
        Else
            nBytes = 232
            CmdResult = USBmod.SendCommandToUSB("0000 0000 2202")
            If CmdResult <> 0 Then GoTo error1
        End If
        ' Zeroing matters because ToFile(22) and ToFile(55) are only ever set to 1, so their off
        ' state relies on this cleared value.
        For i = 0 To 255
            ToFile(i) = 0 : FromFile(i) = 0 : DoRead(i) = 0
        Next i

        ' The register stores the interval minus one as a 24-bit value. A field outside
        ' 1..16777216 falls back to 1600.
        TempInt = Int(Val(ConvLowInt.Text)) - 1
        If (TempInt < 0) Or (TempInt > 16777215) Then
            ConvLowInt.Text = "1600"
            TempInt = 1599
        End If
        ' Example: 1600 gives 1599, split as ToFile(1)=0, ToFile(2)=Int(1599/256)=6 and
        ' ToFile(3)=1599-1536=63.
        ToFile(1) = Int(TempInt / 65536.0#)
        ToFile(2) = Int((TempInt - ToFile(1) * 65536) / 256.0#)
        ToFile(3) = Int(TempInt - ToFile(1) * 65536 - ToFile(2) * 256)
        DoRead(1) = 1
        DoRead(2) = 1
        DoRead(3) = 1

        TempInt = Int(Val(ConvHighInt.Text)) - 1
        If (TempInt < 0) Or (TempInt > 16777215) Then
            ConvHighInt.Text = "1600"
            TempInt = 1599
        End If
        ToFile(4) = Int(TempInt / 65536.0#)
        ToFile(5) = Int((TempInt - ToFile(4) * 65536) / 256.0#)
        ToFile(6) = Int(TempInt - ToFile(4) * 65536 - ToFile(5) * 256)
        DoRead(4) = 1
        DoRead(5) = 1
        DoRead(6) = 1

        ToFile(87) = ConvConfigCombo.SelectedIndex ' Note original program did not send this command in 232 byte send.
        DoRead(87) = 1

        ' Two 4-bit fields share one byte, with the high field in the upper nibble. For example, 7
        ' and 7 pack to 7*16+7=119.
        TempInt = Int(Val(ClkCountHigh.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            ClkCountHigh.Text = "7"
            TempInt = 7
        End If
        ToFile(7) = TempInt * 16
        TempInt = Int(Val(ClkCountLow.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            ClkCountLow.Text = "7"
            TempInt = 7
        End If
        ToFile(7) = ToFile(7) + TempInt
        DoRead(7) = 1

        ToFile(8) = DDCCLKConfigCombo.SelectedIndex
        DoRead(8) = 1

        ' FormatCombo's index goes in the upper nibble and ChannelCount's index in the lower
        ' nibble. Only the upper nibble is compared on read-back.
        ToFile(9) = FormatCombo.SelectedIndex * 16 + ChannelCount.SelectedIndex
        DoRead(9) = 1

        TempInt = Int(Val(DclkHigh.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            DclkHigh.Text = "2"
            TempInt = 2
        End If
        ToFile(10) = TempInt * 16
        TempInt = Int(Val(DclkLow.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            DclkLow.Text = "2"
            TempInt = 2
        End If
        ToFile(10) = ToFile(10) + TempInt
        DoRead(10) = 1

        ToFile(11) = DCLKConfigCombo.SelectedIndex
        DoRead(11) = 1

        TempInt = Int(Val(nDvalidIgnore.Text))
        If (TempInt < 0) Or (TempInt > 255) Then
            nDvalidIgnore.Text = "32"
            TempInt = 32
        End If
        ToFile(12) = TempInt
        DoRead(12) = 1

        ' Unlike the conversion intervals, this count is stored without the minus-one offset. For
        ' example, 256 splits into bytes 0, 1, 0.
        TempInt = Val(nDvalidRead.Text)
        If (TempInt < 0) Or (TempInt > 16777215) Then
            nDvalidRead.Text = "256"
            TempInt = 256
        End If
        ToFile(13) = Int(TempInt / 65536.0#)
        ToFile(14) = Int((TempInt - ToFile(13) * 65536) / 256.0#)
        ToFile(15) = Int(TempInt - ToFile(13) * 65536 - ToFile(14) * 256)
        DoRead(13) = 1
        DoRead(14) = 1
        DoRead(15) = 1

        ' 16-bit value split high byte then low byte, so 52 becomes ToFile(19)=0 and
        ' ToFile(20)=52.
        TempInt = Int(Val(DclkWait.Text))
        If (TempInt < 0) Or (TempInt > 65535) Then
            DclkWait.Text = "52"
            TempInt = 52
        End If
        ToFile(19) = Int(TempInt / 256.0#)
        ToFile(20) = Int(TempInt - Int(TempInt / 256.0#) * 256.0#)
        DoRead(19) = 1
        DoRead(20) = 1

        ' Stays 0 from the clearing loop unless the combo text is exactly "Enabled".
        If VB6.GetItemString(HardwareTriggerCombo, HardwareTriggerCombo.SelectedIndex) = "Enabled" Then ToFile(22) = 1
        DoRead(22) = 1

        TempInt = Int(Val(ClkCfgHigh.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            ClkCfgHigh.Text = "5"
            TempInt = 5
        End If
        ToFile(32) = TempInt * 16
        TempInt = Int(Val(ClkCfgLow.Text))
        If (TempInt < 0) Or (TempInt > 15) Then
            ClkCfgLow.Text = "5"
            TempInt = 5
        End If
        ToFile(32) = ToFile(32) + TempInt
        DoRead(32) = 1

        ' Stored minus one as a 16-bit value, so the 1600 default becomes 1599, which splits into
        ' bytes 6 and 63.
        TempInt = Int(Val(CONVLowWait.Text)) - 1
        If (TempInt < 0) Or (TempInt > 65535) Then
            CONVLowWait.Text = "1600"
            TempInt = 1599
        End If
        ToFile(81) = Int(TempInt / 256.0#)
        ToFile(82) = Int(TempInt - ToFile(81) * 256)
        DoRead(81) = 1
        DoRead(82) = 1

        TempInt = Int(Val(CONVHighWait.Text)) - 1
        If (TempInt < 0) Or (TempInt > 65535) Then
            CONVHighWait.Text = "1600"
            TempInt = 1599
        End If
        ToFile(83) = Int(TempInt / 256.0#)
        ToFile(84) = Int(TempInt - ToFile(83) * 256)
        DoRead(83) = 1
        DoRead(84) = 1

        ' Any selection other than the text "Continuous" sets byte 55 to 1.
        If VB6.GetItemString(NonContSel, NonContSel.SelectedIndex) <> "Continuous" Then ToFile(55) = 1
        DoRead(55) = 1

        TempInt = Int(Val(CLKsAroundCONV.Text))
        If (TempInt < 0) Or (TempInt > 255) Then
            CLKsAroundCONV.Text = "50"
            TempInt = 50
        End If
        ToFile(235) = TempInt
        DoRead(235) = 1

        TempInt = Int(Val(CLKCONVSkew.Text))
        ' This field allows 0..32, a narrower range than the other single-byte fields.
        If (TempInt < 0) Or (TempInt > 32) Then
            CLKCONVSkew.Text = "15"
            TempInt = 15
        End If
        ToFile(236) = TempInt
        DoRead(236) = 1

        ' 16-bit split like DclkWait, so 128 becomes ToFile(96)=0 and ToFile(97)=128.
        TempInt = Int(Val(DCLKGapStart.Text))
        If (TempInt < 0) Or (TempInt > 65535) Then
            DCLKGapStart.Text = "128"
            TempInt = 128
        End If
        ToFile(96) = Int(TempInt / 256.0#)
        ToFile(97) = Int(TempInt - Int(TempInt / 256.0#) * 256.0#)
        DoRead(96) = 1
        DoRead(97) = 1

        TempInt = Int(Val(DCLKGap.Text))
        If (TempInt < 0) Or (TempInt > 65535) Then
            DCLKGap.Text = "128"
            TempInt = 128
        End If
        ToFile(98) = Int(TempInt / 256.0#)
        ToFile(99) = Int(TempInt - Int(TempInt / 256.0#) * 256.0#)
        DoRead(98) = 1
        DoRead(99) = 1

        ' The first element of each array is passed to the call. A non-negative result counts as
        ' success, and FromFile is read only on that path.
        Addr(0) = USBdev
        WriteResult = USBmod.WriteFPGARegsC(Addr(0), nBytes, ToFile(0), FromFile(0), DoRead(0))

        If WriteResult >= 0 Then
            'No errors reading/writing FPGA
            ConvLowInt.ForeColor = System.Drawing.Color.Black
            ' Every control is reset to black before the comparisons below. This way, only fields
            ' that mismatch on this write end up red.
            ConvHighInt.ForeColor = System.Drawing.Color.Black
            ConvConfigCombo.ForeColor = System.Drawing.Color.Black
            ClkCountHigh.ForeColor = System.Drawing.Color.Black
            ClkCountLow.ForeColor = System.Drawing.Color.Black
            DDCCLKConfigCombo.ForeColor = System.Drawing.Color.Black
            FormatCombo.ForeColor = System.Drawing.Color.Black
            DclkHigh.ForeColor = System.Drawing.Color.Black
            DclkLow.ForeColor = System.Drawing.Color.Black
            DCLKConfigCombo.ForeColor = System.Drawing.Color.Black
            nDvalidIgnore.ForeColor = System.Drawing.Color.Black
            nDvalidRead.ForeColor = System.Drawing.Color.Black
            DclkWait.ForeColor = System.Drawing.Color.Black
            HardwareTriggerCombo.ForeColor = System.Drawing.Color.Black
            ClkCfgHigh.ForeColor = System.Drawing.Color.Black
            ClkCfgLow.ForeColor = System.Drawing.Color.Black
            CONVLowWait.ForeColor = System.Drawing.Color.Black
            CONVHighWait.ForeColor = System.Drawing.Color.Black
            NonContSel.ForeColor = System.Drawing.Color.Black
            CLKsAroundCONV.ForeColor = System.Drawing.Color.Black
            CLKCONVSkew.ForeColor = System.Drawing.Color.Black
            DCLKGapStart.ForeColor = System.Drawing.Color.Black
            DCLKGap.ForeColor = System.Drawing.Color.Black

            ' The firmware version is built from bytes 94 (high) and 95 (low). Str adds a leading
            ' space, so bytes 1 and 2 give " 258".
            Me.Text = Static_Main_Caption & " Firmware version:" & Str(FromFile(94) * 256 + FromFile(95))
            FirmwareVersion = Str(FromFile(94) * 256 + FromFile(95))

            ' The read-back value is rebuilt with +1 to undo the stored offset, so bytes 0, 6, 63
            ' display as 1600. The tooltip text is then compared numerically with the field
            ' through Val.
            Me.ToolTip1.SetToolTip(ConvLowInt, Str(FromFile(1) * 65536 + FromFile(2) * 256 + FromFile(3) + 1))
            'Read back values that do not match those programmed in non-cont mode are highlighted in red.
            If Val(ToolTip1.GetToolTip(ConvLowInt)) <> Val(ConvLowInt.Text) Then ConvLowInt.ForeColor = System.Drawing.Color.Red
            Me.ToolTip1.SetToolTip(ConvHighInt, Str(FromFile(4) * 65536 + FromFile(5) * 256 + FromFile(6) + 1))
            If Val(ToolTip1.GetToolTip(ConvHighInt)) <> Val(ConvHighInt.Text) Then ConvHighInt.ForeColor = System.Drawing.Color.Red
            ' Combos are compared by index. The tooltip shows the item text at the read-back
            ' index.
            Me.ToolTip1.SetToolTip(ConvConfigCombo, VB6.GetItemString(ConvConfigCombo, FromFile(87)))
            If FromFile(87) <> ConvConfigCombo.SelectedIndex Then ConvConfigCombo.ForeColor = System.Drawing.Color.Red
            ' The nibbles are unpacked with Floor(/16) and Mod 16, so 119 reads back as 7 and 7.
            Me.ToolTip1.SetToolTip(ClkCountHigh, Str(Floor(FromFile(7) / 16.0#)))
            Me.ToolTip1.SetToolTip(ClkCountLow, Str(FromFile(7) Mod 16))
            If Val(ToolTip1.GetToolTip(ClkCountHigh)) <> Val(ClkCountHigh.Text) Then ClkCountHigh.ForeColor = System.Drawing.Color.Red
            If Val(ToolTip1.GetToolTip(ClkCountLow)) <> Val(ClkCountLow.Text) Then ClkCountLow.ForeColor = System.Drawing.Color.Red
            Me.ToolTip1.SetToolTip(DDCCLKConfigCombo, VB6.GetItemString(DDCCLKConfigCombo, FromFile(8)))
            If FromFile(8) <> DDCCLKConfigCombo.SelectedIndex Then DDCCLKConfigCombo.ForeColor = System.Drawing.Color.Red
            Me.ToolTip1.SetToolTip(FormatCombo, VB6.GetItemString(FormatCombo, Floor(FromFile(9) / 16.0#)))
            If Floor(FromFile(9) / 16.0#) <> FormatCombo.SelectedIndex Then FormatCombo.ForeColor = System.Drawing.Color.Red
            Me.ToolTip1.SetToolTip(DclkHigh, Str(Floor(FromFile(10) / 16.0#)))
            Me.ToolTip1.SetToolTip(DclkLow, Str(FromFile(10) Mod 16))
            If Val(ToolTip1.GetToolTip(DclkHigh)) <> Val(DclkHigh.Text) Then DclkHigh.ForeColor = System.Drawing.Color.Red
            If Val(ToolTip1.GetToolTip(DclkLow)) <> Val(DclkLow.Text) Then DclkLow.ForeColor = System.Drawing.Color.Red
            Me.ToolTip1.SetToolTip(DCLKConfigCombo, VB6.GetItemString(DCLKConfigCombo, FromFile(11)))
            If FromFile(11) <> DCLKConfigCombo.SelectedIndex Then DCLKConfigCombo.ForeColor = System.Drawing.Color.Red
            ' Read-back checking ends with nDvalidIgnore. The fields written after it get no
            ' tooltip and no red marking here, even though DoRead flags their bytes.
            Me.ToolTip1.SetToolTip(nDvalidIgnore, Str(FromFile(12)))
            If Val(ToolTip1.GetToolTip(nDvalidIgnore)) <> Val(nDvalidIgnore.Text) Then nDvalidIgnore.ForeColor = System.Drawing.Color.Red

            ' Since this code isn't really FPGA register related, call ResetSkew_Click here.
            ResetSkew_Click(sender, e)

            Wait_Time(5)

            MainStatusBar.Items.Item(1).Text = "Wrote FPGA registers (C)"
            ' Re-set here after the helper calls above.
            GlobalVars.FPGARegsOk = True
        Else
            'Error writing FPGA registers.
error1:
            ' Reached both by a failed command send through GoTo and by a negative write result.
            ' On the GoTo path, control colours and tooltips keep whatever they were before.
            MainStatusBar.Items.Item(1).Text = "Error Writing FPGA registers (C)"
            GlobalVars.FPGARegsOk = False
        End If
    End Sub

	''' <summary>
	''' The sequence depends on the order of field assignments between the four WriteRegs_Click
	''' calls. Moving an assignment changes which form state each call sees.
	''' </summary>
	Public Sub WriteRegsGoNonCont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WriteRegsGoNonCont.Click
		Dim OldConvHighInt As Integer
		Dim OldConvLowInt As Integer
		Dim OldCONVHighWait As Integer
		Dim OldCONVLowWait As Integer

		'Backup the values in UP to ConvLowInt, ConvHighInt.
		'Read the values of CONVLowWait, CONVHighWait, ConvLowInt, ConvHighInt, Save the CONVLowWait and CONVHighWait values.
		'Write 1600 to ConvLowInt and ConvHighInt. Set Non-Cont = Continuous, ConvConfig = 0.

		'Write the registers.
		'Perform the Convert.
		'When the convert is finished set ConvConfig = 2.
		'Write the registers.
		'Set ConvLowInt, ConvHighInt, CONVLowWait, CONVHighWait to the original values.
		'Set Non-Cont = Non-Continuous.
		'Write the registers.

		OldConvLowInt = Int(Val(ConvLowInt.Text))
		' The four fields are saved as whole numbers through Int(Val(...)), so text such as
		' "1600.7" comes back as "1600" when restored below.
		OldConvHighInt = Int(Val(ConvHighInt.Text))
		OldCONVLowWait = Int(Val(CONVLowWait.Text))
		OldCONVHighWait = Int(Val(CONVHighWait.Text))

		' Both conversion intervals become 1600, and index 0 is selected in NonContSel and
		' ConvConfigCombo for the first write.
		ConvLowInt.Text = "1600"
		ConvHighInt.Text = "1600"
		NonContSel.SelectedIndex = 0
		ConvConfigCombo.SelectedIndex = 0
		WriteRegs_Click(eventSender, eventArgs)

		' The second write differs from the first only in ConvConfigCombo's index, which is now 2.
		ConvConfigCombo.SelectedIndex = 2
		WriteRegs_Click(eventSender, eventArgs)

		' VB6.Format with "0" writes the saved integers without the leading space that Str would
		' add.
		ConvLowInt.Text = VB6.Format(OldConvLowInt, "0")
		ConvHighInt.Text = VB6.Format(OldConvHighInt, "0")
		CONVLowWait.Text = VB6.Format(OldCONVLowWait, "0")
		CONVHighWait.Text = VB6.Format(OldCONVHighWait, "0")

		' The third write uses NonContSel index 1 with the restored intervals, still with
		' ConvConfigCombo at 2.
		NonContSel.SelectedIndex = 1
		WriteRegs_Click(eventSender, eventArgs)

		' The final write returns ConvConfigCombo to index 0. The form is left with the original
		' timing values and NonContSel at index 1.
		ConvConfigCombo.SelectedIndex = 0
		WriteRegs_Click(eventSender, eventArgs)

	End Sub

End Class
