' Writes the timing and acquisition settings typed into the main form to FPGA registers over USB,
' then reads the registers back and marks any field whose stored value differs. One click handler
' does it all in a fixed order. It sends a command chosen by daughter card and two register
' packets built from the form fields. It then drains stale USB input, requests and reads a
' register dump, and parses the comma-separated reply into a table that each field is compared
' against. Out-of-range entries are replaced by defaults in their textbox before writing, and any
' failed USB send jumps to a single error exit that clears FPGARegsOk.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each register is written as a two-hex-digit address followed by a two-hex-digit value, in
	''' one space-separated command string. The readback table is indexed by the decimal form of the
	''' same address, so register "57" is checked through ReadReg(87) and "EB" through ReadReg(235).
	''' The readback never changes a field's text: each field's tooltip shows the value read, and
	''' its text colour shows whether the two agree.
	''' </summary>
	Public Sub WriteRegs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WriteRegs.Click
        Dim ErrorString As String
		Dim Tempstr As String
		Dim intloop As Short
		Dim i As Short
		Dim WRCount As Short
		Dim ReadData As String
		Dim Tempbyte As String
		Dim HiADD As Integer
		Dim LoADD16 As Short
		Dim HiData16 As Short
		Dim MidData8 As Short
		Dim LoData8 As Short
		Dim voltadd As Integer
		Dim volthigh16 As Integer
        Dim voltlow16 As Integer
        ' Register table indexed directly by address. Entries for addresses absent from the reply
        ' stay zero, so a short or empty reply shows zero readbacks rather than raising an error.
        Dim ReadReg(1025) As Short
        ' Every number parsed from the reply, in order, alternating address and value.
        Dim ReadAdd(1025) As Short
        Dim LocalAddress As Short
        Dim LocalValue As Double
        Dim LocalTotal As Double
        Dim LastComma As Short
        Dim Step_Renamed As Short
        Dim result As Short

        ' Starts True, and only the WriteFail exit sets it False, so after this handler it is
        ' False exactly when a send failed or the drain loop ran too long.
        FPGARegsOk = True

        ' Each packet starts with this fixed prefix, and the address/value pairs are appended
        ' after it, each followed by a space.
        Tempbyte = "0000 0000 0000 "
        Tempstr = "  "

        ' The first command depends only on the selected daughter card. The three DDC264 entries
        ' get the string ending 2201, and every other entry gets the string ending 2202, including
        ' names not listed in any branch. The first two branches send the same string as the Else.
        If VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "No Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC114 Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC118 Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC114/118 Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC118 Customer Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC114/118 Customer Daughter Card" Then

            Tempbyte = "0000 0000 2202"
            result = SendCommandToUSB(Tempbyte)
            If result <> 0 Then
                GoTo WriteFail
            End If

        ElseIf VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC216 (revB die) TQFP Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232-1 (revB die) Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232 Full Grade (revB die) Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232-1 (revB die) Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232-1 Customer Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232 Full Grade Customer Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC216 (revC/2322 die) TQFP Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232-2 (revC/2322 die) Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232 Full Grade (revC/2322 die) Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC232-2 Customer Daughter Card" Then


            Tempbyte = "0000 0000 2202"
            result = SendCommandToUSB(Tempbyte)
            If result <> 0 Then
                GoTo WriteFail
            End If

        ElseIf VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Daughter Card" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Daughter Card (internal)" Or VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex) = "DDC264 Single Die TQFP Daughter Card (Internal)" Then

            Tempbyte = "0000 0000 2201"
            result = SendCommandToUSB(Tempbyte)
            If result <> 0 Then
                GoTo WriteFail
            End If
        Else
            Tempbyte = "0000 0000 2202"
            result = SendCommandToUSB(Tempbyte)
            If result <> 0 Then
                GoTo WriteFail
            End If

        End If

        ' The field holds a count that is stored minus one as a 24-bit value, split
        ' high/middle/low into registers 01, 02 and 03. For 1600, 1599 gives Int(1599/65536)=0,
        ' Int(1599/256)=6 and 1599-6*256=63, so the fallback 0, 6, 63 equals entering 1600.
        ' Entries below 1 or above 16777216 get that fallback.
        HiADD = Int(Val(ConvLowInt.Text)) - 1
        If (HiADD >= 0) And (HiADD <= 16777215) Then
            voltadd = Int(HiADD / 65536)
            volthigh16 = Int((HiADD - (voltadd * 65536)) / 256)
            voltlow16 = Int(HiADD - (voltadd * 65536) - (volthigh16 * 256))
            LoADD16 = voltadd
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            ConvLowInt.Text = "1600"
            LoADD16 = 0
            HiData16 = 6
            LoData8 = 63
        End If
        ' INT2HEXbyte fills Tempstr, which is appended after the register address. The order of
        ' these appends is the order of the register writes within the packet.
        INT2HEXbyte(LoADD16, Tempstr)
        Tempbyte = Tempbyte & "01" & Tempstr & " "
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "02" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "03" & Tempstr & " "

        ' Same minus-one 24-bit encoding as the low interval, into registers 04, 05 and 06, with
        ' the same 1600 fallback.
        HiADD = Int(Val(ConvHighInt.Text)) - 1
        If (HiADD >= 0) And (HiADD <= 16777215) Then
            voltadd = Int(HiADD / 65536)
            volthigh16 = Int((HiADD - (voltadd * 65536)) / 256)
            voltlow16 = Int(HiADD - (voltadd * 65536) - (volthigh16 * 256))
            LoADD16 = voltadd
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            ConvHighInt.Text = "1600"
            LoADD16 = 0
            HiData16 = 6
            LoData8 = 63
        End If
        INT2HEXbyte(LoADD16, Tempstr)
        Tempbyte = Tempbyte & "04" & Tempstr & " "
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "05" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "06" & Tempstr & " "
        ' The combo index is written as the value of register 57 without a range check. The
        ' readback compares it through ReadReg(87), the decimal form of that address.
        LoADD16 = ConvConfigCombo.SelectedIndex
        INT2HEXbyte(LoADD16, Tempstr)
        Tempbyte = Tempbyte & "57" & Tempstr & " "

        ' Two 0-15 fields share register 07 as high and low nibbles, so high 5 and low 5 give
        ' 5*16+5=85. Each half falls back to 5 on its own, so one bad half leaves the other as
        ' typed.
        HiADD = Int(Val(ClkCountHigh.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiADD * 16
        Else
            ClkCountHigh.Text = "5"
            HiData16 = 80
        End If
        HiADD = Int(Val(ClkCountLow.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiData16 + HiADD
        Else
            ClkCountLow.Text = "5"
            HiData16 = HiData16 + 5
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "07" & Tempstr & " "
        HiData16 = DDCCLKConfigCombo.SelectedIndex
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "08" & Tempstr & " "
        ' Register 09 packs the format index in the high nibble and the channel-count index in the
        ' low nibble, so format 1 with channel index 3 gives 19. The readback checks only the
        ' format part.
        HiData16 = FormatCombo.SelectedIndex * 16 + ChannelCount.SelectedIndex
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "09" & Tempstr & " "

        ' The DCLK nibbles go into register 0A, using the same scheme as register 07. Each half
        ' defaults to 2, giving 2*16+2=34 when both are out of range.
        HiADD = Int(Val(DclkHigh.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiADD * 16
        Else
            DclkHigh.Text = "2"
            HiData16 = 32
        End If
        HiADD = Int(Val(DclkLow.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiData16 + HiADD
        Else
            DclkLow.Text = "2"
            HiData16 = HiData16 + 2
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "0A" & Tempstr & " "
        HiData16 = DCLKConfigCombo.SelectedIndex
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "0B" & Tempstr & " "

        ' A single byte in the range 0-255, defaulting to 32.
        HiADD = Int(Val(nDvalidIgnore.Text))
        If (HiADD >= 0) And (HiADD <= 255) Then
            HiData16 = Int(HiADD)
        Else
            nDvalidIgnore.Text = "32"
            HiData16 = 32
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "0C" & Tempstr & " "

        ' There is no Int here, so assigning the Double from Val to the Integer rounds a fraction
        ' instead of truncating it. There is no minus-one offset, and the bytes go low first: low
        ' to 0D, middle to 0E, high to 0F. The default 2097152 is 32*65536, hence 32, 0, 0.
        HiADD = Val(nDvalidRead.Text)
        If (HiADD >= 0) And (HiADD <= 16777215) Then
            voltadd = Int(HiADD / 65536)
            volthigh16 = Int((HiADD - (voltadd * 65536)) / 256)
            voltlow16 = Int(HiADD - (voltadd * 65536) - (volthigh16 * 256))
            HiData16 = voltadd
            MidData8 = volthigh16
            LoData8 = voltlow16
        Else
            nDvalidRead.Text = "2097152"
            HiData16 = 32
            MidData8 = 0
            LoData8 = 0
        End If


        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "0D" & Tempstr & " "
        INT2HEXbyte(MidData8, Tempstr)
        Tempbyte = Tempbyte & "0E" & Tempstr & " "
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "0F" & Tempstr & " "

        ' The first packet goes out here, carrying registers 01 through 0F plus 57; a failure
        ' skips everything below.
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If

        ' The second packet starts again from the same prefix and carries the remaining registers.
        Tempbyte = "0000 0000 0000 "
        Tempstr = "  "

        ' A 16-bit value with no offset, high byte to 13 and low byte to 14. The default 128 gives
        ' 0 and 128.
        HiADD = Int(Val(DclkWait.Text))
        If (HiADD >= 0) And (HiADD <= 65535) Then
            volthigh16 = Int(HiADD / 256)
            voltlow16 = Int(HiADD - (Int(HiADD / 256) * 256))
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            DclkWait.Text = "128"
            HiData16 = 0
            LoData8 = 128
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "13" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "14" & Tempstr & " "


        'Check and write the CONVERT trigger configuration: enabled or disabled
        If VB6.GetItemString(HardwareTriggerCombo, HardwareTriggerCombo.SelectedIndex) = "Enabled" Then
            Tempstr = "01"
        Else
            Tempstr = "00"
        End If
        ' Register 16 is read back as ReadReg(22), and the value read is compared with
        ' SelectedIndex. They match only when the Enabled item sits at index 1 and the other item
        ' at index 0, mirroring the 01/00 written here.
        Tempbyte = Tempbyte & "16" & Tempstr & " "


        ' The clock configuration nibbles go into register 20, which is read back as ReadReg(32).
        ' The scheme and the default of 5 per half are the same as for register 07.
        HiADD = Int(Val(ClkCfgHigh.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiADD * 16
        Else
            ClkCfgHigh.Text = "5"
            HiData16 = 80
        End If
        HiADD = Int(Val(ClkCfgLow.Text))
        If (HiADD >= 0) And (HiADD <= 15) Then
            HiData16 = HiData16 + HiADD
        Else
            ClkCfgLow.Text = "5"
            HiData16 = HiData16 + 5
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "20" & Tempstr & " "

        ' Minus-one 16-bit encoding, high byte to 51 and low byte to 52. For 1600, 1599 =
        ' 6*256+63, which matches the fallback; the readback adds the one back.
        HiADD = Int(Val(CONVLowWait.Text)) - 1
        If (HiADD >= 0) And (HiADD <= 65535) Then
            volthigh16 = Int(HiADD / 256)
            voltlow16 = Int(HiADD - (volthigh16 * 256))
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            CONVLowWait.Text = "1600"
            HiData16 = 6
            LoData8 = 63
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "51" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "52" & Tempstr & " "

        ' Same encoding as the low wait, into 53 and 54.
        HiADD = Int(Val(CONVHighWait.Text)) - 1
        If (HiADD >= 0) And (HiADD <= 65535) Then
            volthigh16 = Int(HiADD / 256)
            voltlow16 = Int(HiADD - (volthigh16 * 256))
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            CONVHighWait.Text = "1600"
            HiData16 = 6
            LoData8 = 63
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "53" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "54" & Tempstr & " "

        'Check and write the convert select parameter: continuous or non-continuous
        If (VB6.GetItemString(NonContSel, NonContSel.SelectedIndex) = "Continuous") Then
            Tempstr = "00"
        Else
            Tempstr = "01"
        End If
        ' Register 55 (ReadReg(85)) gets 00 for Continuous and 01 for anything else. As with
        ' register 16, the readback compares the value as a combo index.
        Tempbyte = Tempbyte & "55" & Tempstr & " "

        ' A single byte into EB, range 0-255, default 50.
        HiADD = Int(Val(CLKsAroundCONV.Text))
        If (HiADD >= 0) And (HiADD <= 255) Then
            HiData16 = Int(HiADD)
        Else
            CLKsAroundCONV.Text = "50"
            HiData16 = 50
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "EB" & Tempstr & " "

        ' Into EC; only 0-32 is accepted, default 15.
        HiADD = Int(Val(CLKCONVSkew.Text))
        If (HiADD >= 0) And (HiADD <= 32) Then
            HiData16 = Int(HiADD)
        Else
            CLKCONVSkew.Text = "15"
            HiData16 = 15
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "EC" & Tempstr & " "

        ' A 16-bit value with no offset into 60/61, default 128 (0 and 128).
        HiADD = Int(Val(DCLKGapStart.Text))
        If (HiADD >= 0) And (HiADD <= 65535) Then
            volthigh16 = Int(HiADD / 256)
            voltlow16 = Int(HiADD - (Int(HiADD / 256) * 256))
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            DCLKGapStart.Text = "128"
            HiData16 = 0
            LoData8 = 128
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "60" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "61" & Tempstr & " "
        ' Same encoding as the gap start, into 62/63.
        HiADD = Int(Val(DCLKGap.Text))

        If (HiADD >= 0) And (HiADD <= 65535) Then
            volthigh16 = Int(HiADD / 256)
            voltlow16 = Int(HiADD - (Int(HiADD / 256) * 256))
            HiData16 = volthigh16
            LoData8 = voltlow16
        Else
            DCLKGap.Text = "128"
            HiData16 = 0
            LoData8 = 128
        End If
        INT2HEXbyte(HiData16, Tempstr)
        Tempbyte = Tempbyte & "62" & Tempstr & " "
        INT2HEXbyte(LoData8, Tempstr)
        Tempbyte = Tempbyte & "63" & Tempstr & " "

        ' If this send fails, the first packet's registers have already been written, and the
        ' readback below is skipped.
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If

        ReadData = ""
        intloop = 0

        'Read One Packet In From End Point 6
        MainStatusBar.Items(0).Text = "Emptying USB read bus"
        ' Discards whatever input is already queued, so the reply parsed below is the one for this
        ' request. The loop ends when a read returns an empty string. After more than 4100
        ' non-empty reads it gives up through WriteFail. DoEvents lets the status bar repaint
        ' while it runs.
        Do
            MainStatusBar.Items(1).Text = VB6.Format(intloop, "0000") + " < 4098"
            ' Progress animation: one more dot per packet read, cut back to none after six.
            If (MainStatusBar.Items(0).Text = "Emptying USB read bus......") Then
                MainStatusBar.Items(0).Text = "Emptying USB read bus"
            End If
            MainStatusBar.Items(0).Text = MainStatusBar.Items(0).Text & "."
            ReadData = ReadOnePacketInFromEndPoint6()
            If Len(ReadData) = 0 Then
                Exit Do
            End If
            If intloop > 4100 Then
                GoTo WriteFail
            End If
            intloop = intloop + 1
            System.Windows.Forms.Application.DoEvents()
        Loop
        MainStatusBar.Items(0).Text = "USB read bus empty."
        MainStatusBar.Items(1).Text = ""

        'Reset the USB buffer pointer
        Tempbyte = "0000 0000 0000 1E00 0000 D000"
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If

        Wait_Time((5))

        ' The register dump is taken from the single packet read after this command, with
        ' Wait_Time pauses between the sends and that read.
        Tempbyte = "0000 0000 0000 D001"
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If

        Wait_Time((5))

        'Read One Packet In From End Point 6
        ReadData = ReadOnePacketInFromEndPoint6()

        Wait_Time((5))

        ' Sent after the dump is read; the same string is sent again once the comparisons are
        ' done.
        Tempbyte = "0000 0000 0000 D000 0000 5600 0000 5601 0000"
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If


        ' The reply is parsed as comma-terminated decimal numbers: each comma closes the text
        ' since the previous comma, which is read with Val. For "1,0,2,6," ReadAdd becomes 1, 0,
        ' 2, 6. Text after the last comma is ignored, and an empty item parses as 0.
        WRCount = Len(ReadData)
        i = 0
        LastComma = 0
        ErrorString = ""

        For intloop = 1 To WRCount
            ' Right of Left with length intloop is the single character at position intloop.
            If VB.Right(VB.Left(ReadData, intloop), 1) = "," Then
                ' Takes the intloop-i-1 characters ending just before this comma, where i is the
                ' previous comma's position, or 0 for the first number.
                ReadAdd(LastComma) = Int(Val(VB.Right(VB.Left(ReadData, (intloop - 1)), (intloop - i - 1))))
                i = intloop
                LastComma = LastComma + 1
            End If
        Next
        Step_Renamed = 0
        ' Pairs are address then value, so "1,0,2,6," sets ReadReg(1)=0 and ReadReg(2)=6. A later
        ' pair for the same address overwrites an earlier one. An odd trailing number gets 0 as
        ' its value, because ReadAdd entries past the parsed count are never assigned.
        For intloop = 0 To (LastComma - 1) Step 2
            LocalAddress = ReadAdd(intloop)
            ReadReg(LocalAddress) = ReadAdd(intloop + 1)
            Step_Renamed = Step_Renamed + 1
        Next intloop

        ' Registers 1-3 rebuild the 24-bit value written above, high byte first. For 0, 6, 63 this
        ' gives 6*256+63=1599, and the +1 in the tooltip undoes the minus-one so it shows 1600.
        LocalValue = ReadReg(1)
        'compose the 24-bit register value from three bytes of the register Lo to Hi
        LocalValue = LocalValue * 256 * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(2)
        LocalValue = LocalValue * 256
        LocalTotal = LocalTotal + LocalValue
        LocalValue = ReadReg(3)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue

        ' Str puts a leading space before a positive number and Val skips it, so the tooltip and
        ' the textbox compare as numbers. A mismatch gets colour 192; a match gets the system text
        ' colour.
        ToolTip1.SetToolTip(ConvLowInt, Str(LocalTotal + 1))
        If Val(ToolTip1.GetToolTip(ConvLowInt)) <> Val(ConvLowInt.Text) Then
            ConvLowInt.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ConvLowInt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Registers 4-6, decoded the same way for the high interval.
        LocalValue = ReadReg(4)
        'compose the 24-bit register value from three bytes of the register Lo to Hi
        LocalValue = LocalValue * 256 * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(5)
        LocalValue = LocalValue * 256
        LocalTotal = LocalTotal + LocalValue
        LocalValue = ReadReg(6)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue

        ToolTip1.SetToolTip(ConvHighInt, Str(LocalTotal + 1))
        If Val(ToolTip1.GetToolTip(ConvHighInt)) <> Val(ConvHighInt.Text) Then
            ConvHighInt.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ConvHighInt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 57 hex; the value read selects which combo item is shown in the tooltip.
        LocalValue = ReadReg(87)
        LocalValue = Int(LocalValue)
        ToolTip1.SetToolTip(ConvConfigCombo, VB6.GetItemString(ConvConfigCombo, Int(LocalValue)))
        If Int(LocalValue) <> ConvConfigCombo.SelectedIndex Then
            ConvConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ConvConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If


        ' Register 7 split back into its nibbles: 85 gives Int(85/16)=5 for the high half and
        ' 85-80=5 for the low half.
        LocalValue = ReadReg(7)
        LocalTotal = Int(LocalValue / 16)
        ToolTip1.SetToolTip(ClkCountHigh, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(ClkCountHigh)) <> Val(ClkCountHigh.Text) Then
            ClkCountHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ClkCountHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalTotal = LocalValue - (16 * Int(LocalValue / 16))
        ToolTip1.SetToolTip(ClkCountLow, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(ClkCountLow)) <> Val(ClkCountLow.Text) Then
            ClkCountLow.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ClkCountLow.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 8; like the other combos, the value read is used as the index of the item shown
        ' and compared.
        LocalValue = ReadReg(8)
        ToolTip1.SetToolTip(DDCCLKConfigCombo, VB6.GetItemString(DDCCLKConfigCombo, Int(LocalValue)))
        If Int(LocalValue) <> DDCCLKConfigCombo.SelectedIndex Then
            DDCCLKConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DDCCLKConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Only the high nibble, the format, is decoded; Int(.../16) drops the channel-count
        ' nibble.
        LocalValue = ReadReg(9)
        LocalTotal = Int(LocalValue / 16)
        ToolTip1.SetToolTip(FormatCombo, VB6.GetItemString(FormatCombo, Int(LocalTotal)))
        If (Int(LocalTotal) <> FormatCombo.SelectedIndex) Then
            FormatCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            FormatCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 0A hex, which is 10, split into nibbles like register 7.
        LocalValue = ReadReg(10)
        LocalTotal = Int(LocalValue / 16)
        ToolTip1.SetToolTip(DclkHigh, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(DclkHigh)) <> Val(DclkHigh.Text) Then
            DclkHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DclkHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalTotal = LocalValue - (16 * Int(LocalValue / 16))
        ToolTip1.SetToolTip(DclkLow, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(DclkLow)) <> Val(DclkLow.Text) Then
            DclkLow.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DclkLow.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalValue = ReadReg(11)
        ToolTip1.SetToolTip(DCLKConfigCombo, VB6.GetItemString(DCLKConfigCombo, Int(LocalValue)))
        If Int(LocalValue) <> DCLKConfigCombo.SelectedIndex Then
            DCLKConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DCLKConfigCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 0C hex, which is 12; a single byte compared as is.
        LocalValue = ReadReg(12)
        LocalValue = LocalValue * 1
        LocalTotal = LocalValue
        ToolTip1.SetToolTip(nDvalidIgnore, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(nDvalidIgnore)) <> Val(nDvalidIgnore.Text) Then
            nDvalidIgnore.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            nDvalidIgnore.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Rebuilt low first, the way it was written: 15 holds the high byte and 13 the low. For
        ' 32, 0, 0 this gives 2097152, and there is no offset to undo.
        LocalValue = ReadReg(15)
        LocalValue = LocalValue * 256 * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(14)
        LocalValue = LocalValue * 256
        LocalTotal = LocalTotal + LocalValue
        LocalValue = ReadReg(13)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(nDvalidRead, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(nDvalidRead)) <> Val(nDvalidRead.Text) Then
            nDvalidRead.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            nDvalidRead.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Registers 13/14 hex are 19/20 decimal; for 0 and 128 this gives 0*256+128=128.
        LocalValue = ReadReg(19)
        'compose the DCLK wait value from two registers
        LocalValue = LocalValue * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(20)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(DclkWait, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(DclkWait)) <> Val(DclkWait.Text) Then
            DclkWait.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DclkWait.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 16 hex, compared as a combo index.
        LocalValue = ReadReg(22)
        ToolTip1.SetToolTip(HardwareTriggerCombo, VB6.GetItemString(HardwareTriggerCombo, Int(LocalValue)))
        If Int(LocalValue) <> HardwareTriggerCombo.SelectedIndex Then
            HardwareTriggerCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            HardwareTriggerCombo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 20 hex, which is 32, split into nibbles like register 7.
        LocalValue = ReadReg(32)
        LocalTotal = Int(LocalValue / 16)
        ToolTip1.SetToolTip(ClkCfgHigh, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(ClkCfgHigh)) <> Val(ClkCfgHigh.Text) Then
            ClkCfgHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ClkCfgHigh.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalTotal = LocalValue - (16 * Int(LocalValue / 16))
        ToolTip1.SetToolTip(ClkCfgLow, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(ClkCfgLow)) <> Val(ClkCfgLow.Text) Then
            ClkCfgLow.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            ClkCfgLow.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If


        ' Add the firmware version to the title
        Text = Static_Main_Caption & " " & "Firmware version:" & Str(ReadReg(94) * 256 + ReadReg(95))

        ' The version comes from two registers this routine never writes, combined as
        ' high*256+low, so 1 and 3 give 259. FirmwareVersion keeps the Str form, leading space
        ' included.
        FirmwareVersion = Str(ReadReg(94) * 256 + ReadReg(95))

        ' Registers 51/52 hex are 81/82. The +1 undoes the write offset, so 6 and 63 show as 1600.
        LocalValue = ReadReg(81)
        LocalValue = LocalValue * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(82)
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(CONVLowWait, Str(LocalTotal + 1))
        If Val(ToolTip1.GetToolTip(CONVLowWait)) <> Val(CONVLowWait.Text) Then
            CONVLowWait.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            CONVLowWait.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Registers 53/54 hex are 83/84, decoded the same way as the low wait.
        LocalValue = ReadReg(83)
        LocalValue = LocalValue * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(84)
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(CONVHighWait, Str(LocalTotal + 1))
        If Val(ToolTip1.GetToolTip(CONVHighWait)) <> Val(CONVHighWait.Text) Then
            CONVHighWait.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            CONVHighWait.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Register 55 hex, compared as a combo index.
        LocalValue = ReadReg(85)
        ToolTip1.SetToolTip(NonContSel, VB6.GetItemString(NonContSel, Int(LocalValue)))
        If Int(LocalValue) <> NonContSel.SelectedIndex Then
            NonContSel.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            NonContSel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' EB hex is 235; CLKCONVSkew below uses EC, which is 236.
        LocalValue = ReadReg(235)
        LocalTotal = LocalValue
        ToolTip1.SetToolTip(CLKsAroundCONV, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(CLKsAroundCONV)) <> Val(CLKsAroundCONV.Text) Then
            CLKsAroundCONV.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            CLKsAroundCONV.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalValue = ReadReg(236)
        LocalTotal = LocalValue
        ToolTip1.SetToolTip(CLKCONVSkew, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(CLKCONVSkew)) <> Val(CLKCONVSkew.Text) Then
            CLKCONVSkew.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            CLKCONVSkew.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        ' Registers 60/61 hex are 96/97, with no offset; DCLKGap below uses 62/63, which are
        ' 98/99.
        LocalValue = ReadReg(96)
        LocalValue = LocalValue * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(97)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(DCLKGapStart, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(DCLKGapStart)) <> Val(DCLKGapStart.Text) Then
            DCLKGapStart.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DCLKGapStart.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        LocalValue = ReadReg(98)
        LocalValue = LocalValue * 256
        LocalTotal = LocalValue
        LocalValue = ReadReg(99)
        LocalValue = LocalValue * 1
        LocalTotal = LocalTotal + LocalValue
        ToolTip1.SetToolTip(DCLKGap, Str(LocalTotal))
        If Val(ToolTip1.GetToolTip(DCLKGap)) <> Val(DCLKGap.Text) Then
            DCLKGap.ForeColor = System.Drawing.ColorTranslator.FromOle(192)
        Else
            DCLKGap.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        End If

        'Reset the USB buffer pointer
        Tempbyte = "0000 0000 0000 D000 0000 5600 0000 5601 0000"
        ' This runs even when fields mismatched, because mismatches are reported only by colour
        ' and never take the failure exit.
        result = SendCommandToUSB(Tempbyte)
        If result <> 0 Then
            GoTo WriteFail
        End If

        'Reset the data pattern counter
        ResetSkew_Click(eventSender, eventArgs)

        Wait_Time((5))

        ' Success message; FPGARegsOk is still True from the start of the handler.
        MainStatusBar.Items(1).Text = "Wrote FPGA Register Data"
        Exit Sub

' Reached only by GoTo, after a nonzero SendCommandToUSB result or an over-long drain. Every step
' after the one that failed is skipped, including all readback updates.
WriteFail:
        MainStatusBar.Items(1).Text = "Error Writing FPGA Registers"
        FPGARegsOk = False
    End Sub

End Class
