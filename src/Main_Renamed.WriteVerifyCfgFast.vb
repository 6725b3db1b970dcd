' Writes the sixteen bit text boxes as a configuration word to the selected daughter card through
' USB command strings, then reads the register back and checks it bit by bit. Before writing, the
' handler saves the conversion, format, channel count and nDvalid settings, forces fixed values
' chosen by card name and pushes them with WriteRegsC_Click. At the end it restores the saved
' values and pushes them again, on both the success path and the ErrHand path. Every failed send,
' empty packet or raised error jumps to ErrHand, which clears DDCRegsOk. Each bit that differs
' turns its box red and also clears DDCRegsOk.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports ZedGraph
Imports ZedGraph.Axis
Imports ZedGraph.CurveItem
Imports ZedGraph.ZedGraphControl
Imports ZedGraph.PaneBase
Imports Color = System.Drawing.Color

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: an optional hard reset, then temporary settings pushed to the FPGA
    ''' and a first command string. It then drains stale packets, builds and sends the configuration
    ''' string, and reads back one packet. Last come parsing and the per-bit comparison, then
    ''' restoring settings. The card name from DaughterCardCombo picks the bit width (12 or 16), the
    ''' 1F token and the read-back offsets. A new card entry therefore has to appear in every Select
    ''' Case and If chain that tests the name, or it falls into the default handling.
    ''' </summary>
    Public Sub WriteVerfCFGFast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WriteVerfCFGFast.Click

        Dim Str1, Str2 As String
        ' BitVals holds one value per configuration bit, index 0 for bit 0 up to index 15. The
        ' ReDim below sizes it 0 to 16.
        Dim BitVals() As Integer
        Dim m, n, i, y, Format, CC, CC2, Stp4, Stp16, PrintFormat, ConvCfg As Short
        Dim CodeString, ResultString, IntString, CFG_RES_STR As String
        Dim CodeString2, CodeString3, StrS, CodeString4 As String
        Dim RegSepStr, FPGA_String, BinStr, BinStr2, BinStr3, BinStr4 As String
        Dim FPGA_Reg, AppendRegVals As Short
        Dim Ind, PktLen, Resp, Loc, Indx2, Indx, RES_INT, nSteps, mX3, mX4 As Short
        Dim nDval_Read As Double
        Dim MSB, LSB, nSteps_Str As Short
        Dim DatStr As String
        Dim MaxEr, er_i, DataSizeI As Short
        Dim nPctEr As Double
        Dim RoundOnes, RoundThirtyTwo, nDenoms As Short
        Dim RoundStr, RoundStr2, DieVerStr As String
        Dim Format_Read, Card_Read As String
        Dim bufstring As String
        ' Each comma-terminated field of the read-back packet goes into bufInts. The bounds 0 to
        ' 1025 cap a packet at 1026 fields, and a further field raises an index error that On
        ' Error sends to ErrHand.
        Dim bufInts(1025) As Short
        ' Holds the 4-bit values split out of bufInts, five per group of four fields. It is sized
        ' only after parsing, from the field count.
        Dim RES_ARRAY() As Double
        Dim tmpI As Integer
        Dim Ind_var As Short
        Dim TempString As String
        Dim StrLenStr As String
        Dim StrLenStr2 As String
        Dim RES_STR As String
        ReDim BitVals(16)

        ' Starts true and is cleared only by a bit mismatch or by ErrHand. After this handler it
        ' is therefore true only if no compared bit differed and no error path was taken; when no
        ' bits are compared at all ("No Card" or an unlisted name), it also stays true.
        DDCRegsOk = True

        ' From here any runtime error jumps to ErrHand, the same place the explicit failure checks
        ' go. Examples are a non-numeric bit box passed to CInt or an index past the end of
        ' RES_ARRAY.
        On Error GoTo ErrHand

        ' The optional hard reset runs before the current settings are saved. If an error from it
        ' reaches ErrHand, Format, CC and ConvCfg are still 0, so the restore sets those combos to
        ' index 0 and nDvalidRead to "0".
        If ResetEveryWriteCFG.Checked = True Then
            HardResetDDC_Click(eventSender, eventArgs)
        End If

        ' Saves the user's conversion config, format and channel count indices and the nDvalidRead
        ' value so both exit paths can put them back. Val turns text such as "12abc" into 12, and
        ' non-numeric text into 0.
        ConvCfg = ConvConfigCombo.SelectedIndex
        Format = FormatCombo.SelectedIndex
        CC = ChannelCount.SelectedIndex
        nDval_Read = Val(nDvalidRead.Text)

        ' Forces conversion config, format and the nDvalid read count to fixed values for the
        ' verify. Format still holds the saved index, and that saved index later picks the
        ' read-back offsets.
        ConvConfigCombo.SelectedIndex = 2
        FormatCombo.SelectedIndex = 1
        nDvalidRead.Text = CStr(2)

        ' Channel count is forced per card: index 4 for the DDC216 entries, 5 for the DDC232
        ' entries and the single-die DDC264, and 6 for the two DDC264 cards. For "No Card" or an
        ' unlisted name the user's index is kept.
        Card_Read = VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex)

        Select Case Card_Read
            Case "No Card"
            Case "DDC216 (revB die) TQFP Daughter Card (Internal)"
                ChannelCount.SelectedIndex = 4
            Case "DDC232-1 Daughter Card"
                ChannelCount.SelectedIndex = 5
            Case "DDC232 Full Grade (revB die) Daughter Card (Internal)"
                ChannelCount.SelectedIndex = 5
            Case "DDC232 Full Grade Daughter Card"
                ChannelCount.SelectedIndex = 5
            Case "DDC216 (revE/2322 die) TQFP Daughter Card (Internal)"
                ChannelCount.SelectedIndex = 4
            Case "DDC232-2 Daughter Card"
                ChannelCount.SelectedIndex = 5
            Case "DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)"
                ChannelCount.SelectedIndex = 5
            Case "DDC232 Full Grade Daughter Card (2)"
                ChannelCount.SelectedIndex = 5
            Case "DDC264 Single Die TQFP Daughter Card (Internal)"
                ChannelCount.SelectedIndex = 5
            Case "DDC264 Daughter Card (internal)"
                ChannelCount.SelectedIndex = 6
            Case "DDC264 Daughter Card"
                ChannelCount.SelectedIndex = 6
        End Select

        ' Pushes the forced settings to the FPGA before any configuration command. FPGARegsOk is
        ' read right after WriteRegsC_Click returns, and a false value aborts to ErrHand before
        ' anything is sent to the device.
        WriteRegsC_Click(eventSender, eventArgs)
        If Not FPGARegsOk Then
            GoTo ErrHand
        End If
        Wait_Time(100)

        ' This command string is sent once, before the configuration string is built. Here and at
        ' every later send, any nonzero return from SendCommandToUSB counts as failure.
        CFG_RES_STR = "0000 0000 0000 1E00 1E00 D100"
        Resp = SendCommandToUSB(CFG_RES_STR)
        If Resp <> 0 Then
            GoTo ErrHand
        End If
SkipConfigReset:

        ' The configuration string starts with a fixed prefix and grows by space-separated tokens:
        ' 1C with the high byte, 1D with the low byte, a 1F token for the card, and a closing 0000
        ' 0000 1E01.
        CFG_RES_STR = "0000 0000 0000 1100 1200 "
        StrS = "  "
        ResultString = ""
        m = 0
        n = 0
        ' The card name is read again after the channel count was changed. This value is the one
        ' every later branch tests.
        Card_Read = VB6.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex)

        ' The four revB-die and DDC232-1 entries take a 12-bit register. Bits 15 to 12 are forced
        ' to 0 whatever their boxes hold, and only bits 11 to 0 come from the text boxes. Each
        ' CInt needs a numeric box; text such as "x" raises an error and goes to ErrHand.
        If Card_Read = "DDC216 (revB die) TQFP Daughter Card (Internal)" Or _
            Card_Read = "DDC232-1 Daughter Card" Or Card_Read = "DDC232 Full Grade (revB die) Daughter Card (Internal)" Or _
            Card_Read = "DDC232 Full Grade Daughter Card" Then

            BitVals(15) = 0
            BitVals(14) = 0
            BitVals(13) = 0
            BitVals(12) = 0
            BitVals(11) = CInt(Bit11Text.Text)
            BitVals(10) = CInt(Bit10Text.Text)
            BitVals(9) = CInt(Bit9Text.Text)
            BitVals(8) = CInt(Bit8Text.Text)
            BitVals(7) = CInt(Bit7Text.Text)
            BitVals(6) = CInt(Bit6Text.Text)
            BitVals(5) = CInt(Bit5Text.Text)
            BitVals(4) = CInt(Bit4Text.Text)
            BitVals(3) = CInt(Bit3Text.Text)
            BitVals(2) = CInt(Bit2Text.Text)
            BitVals(1) = CInt(Bit1Text.Text)
            BitVals(0) = CInt(Bit0Text.Text)

        Else
            ' Every other name, including "No Card" and any unlisted entry, reads all sixteen
            ' boxes.
            BitVals(15) = CInt(Bit15Text.Text)
            BitVals(14) = CInt(Bit14Text.Text)
            BitVals(13) = CInt(Bit13Text.Text)
            BitVals(12) = CInt(Bit12Text.Text)
            BitVals(11) = CInt(Bit11Text.Text)
            BitVals(10) = CInt(Bit10Text.Text)
            BitVals(9) = CInt(Bit9Text.Text)
            BitVals(8) = CInt(Bit8Text.Text)
            BitVals(7) = CInt(Bit7Text.Text)
            BitVals(6) = CInt(Bit6Text.Text)
            BitVals(5) = CInt(Bit5Text.Text)
            BitVals(4) = CInt(Bit4Text.Text)
            BitVals(3) = CInt(Bit3Text.Text)
            BitVals(2) = CInt(Bit2Text.Text)
            BitVals(1) = CInt(Bit1Text.Text)
            BitVals(0) = CInt(Bit0Text.Text)

        End If

        ' m packs bits 15..8 and n packs bits 7..0, with weights 128 down to 1. Example: bits 11,
        ' 9 and 8 set and bits 15 to 12 clear gives m = 8 + 2 + 1 = 11. Box values are summed as
        ' given, so a box holding 2 counts the same as the next higher bit being set.
        m = (BitVals(15) * 128) + (BitVals(14) * 64) + (BitVals(13) * 32) + (BitVals(12) * 16) + (BitVals(11) * 8) + (BitVals(10) * 4) + (BitVals(9) * 2) + BitVals(8)
        n = (BitVals(7) * 128) + (BitVals(6) * 64) + (BitVals(5) * 32) + (BitVals(4) * 16) + (BitVals(3) * 8) + (BitVals(2) * 4) + (BitVals(1) * 2) + BitVals(0)
        ' StrS, as filled by INT2HEXbyte, follows 1C for the high byte and then 1D for the low
        ' byte. StrS is reused, so each call has to come right before its own append.
        INT2HEXbyte(m, StrS)
        CFG_RES_STR = CFG_RES_STR & "1C" & StrS & " "
        INT2HEXbyte(n, StrS)
        CFG_RES_STR = CFG_RES_STR & "1D" & StrS & " "

        ' Each card branch appends the 1F token and builds ResultString: the written bits as
        ' "0"/"1" characters, highest bit first. It has 12 characters for revB-die cards and 16
        ' for the rest. "No Card" appends no 1F token and leaves ResultString empty.
        Select Case Card_Read
            'If card selection allows fast config/read of 232 then issue the config command to
            ' enable that mode
            Case "No Card"
            Case "DDC216 (revB die) TQFP Daughter Card (Internal)"
                CFG_RES_STR = CFG_RES_STR & "1F00 "
                ResultString = ""
                Indx = 11
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232-1 Daughter Card"
                CFG_RES_STR = CFG_RES_STR & "1F00 "
                ResultString = ""
                Indx = 11
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232 Full Grade (revB die) Daughter Card (Internal)"
                CFG_RES_STR = CFG_RES_STR & "1F00 "
                ResultString = ""
                Indx = 11
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232 Full Grade Daughter Card"
                CFG_RES_STR = CFG_RES_STR & "1F00 "
                ResultString = ""
                Indx = 11
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC216 (revE/2322 die) TQFP Daughter Card (Internal)"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                If DDC232C_output_sel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    ' For the revE and second-generation DDC232 entries, the DDC232C_output_sel
                    ' check box picks the token: 1F00 when unchecked, 1F01 when checked or
                    ' indeterminate.
                    CFG_RES_STR = CFG_RES_STR & "1F00 "
                Else
                    CFG_RES_STR = CFG_RES_STR & "1F01 "
                End If
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232-2 Daughter Card"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                If DDC232C_output_sel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    CFG_RES_STR = CFG_RES_STR & "1F00 "
                Else
                    CFG_RES_STR = CFG_RES_STR & "1F01 "
                End If
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                If DDC232C_output_sel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    CFG_RES_STR = CFG_RES_STR & "1F00 "
                Else
                    CFG_RES_STR = CFG_RES_STR & "1F01 "
                End If
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC232 Full Grade Daughter Card (2)"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                ' the internal card is an actual DDC232 that is not dipped in epoxy
                If DDC232C_output_sel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    CFG_RES_STR = CFG_RES_STR & "1F00 "
                Else
                    CFG_RES_STR = CFG_RES_STR & "1F01 "
                End If
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            ' The DDC264 entries always send 1F01, with no check box choice, and build a
            ' 16-character ResultString.
            Case "DDC264 Single Die TQFP Daughter Card (Internal)"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                CFG_RES_STR = CFG_RES_STR & "1F01 "
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC264 Daughter Card (internal)"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                CFG_RES_STR = CFG_RES_STR & "1F01 "
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            Case "DDC264 Daughter Card"
                ' pull the second channel enable bit high to force readback of 17 bits of data
                CFG_RES_STR = CFG_RES_STR & "1F01 "
                ResultString = ""
                Indx = 15
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
            ' An unlisted card name is handled like the 12-bit cards here. None of the later
            ' read-back branches match it, though, so no bit is compared and DieIDText stays
            ' empty.
            Case Else
                CFG_RES_STR = CFG_RES_STR & "1F00 "
                ResultString = ""
                Indx = 11
                Do While Indx >= 0
                    ResultString = ResultString & CStr(BitVals(Indx))
                    Indx = Indx - 1
                Loop
        End Select

        ' Appended last, after the 1F token. The whole string goes out in one SendCommandToUSB
        ' call after the read bus is drained.
        CFG_RES_STR = CFG_RES_STR & "0000 0000 1E01 "

        ' Drains packets already waiting on endpoint 6, so the single packet read after the 5700
        ' command is not one left from earlier traffic. The loop ends on the first empty string.
        ' Indx counts non-empty packets, so the 4098th non-empty packet (when Indx has passed
        ' 4096) gives up through ErrHand.
        RES_STR = ""
        Indx = 0
        MainStatusBar.Items(1).Text = "Emptying USB read bus."
dowhile1:
        ' The status text alternates between three and six dots on each pass. The first pass finds
        ' the single-dot text and sets three dots.
        If MainStatusBar.Items(1).Text = "Emptying USB read bus..." Then
            MainStatusBar.Items(1).Text = "Emptying USB read bus......"
        Else : MainStatusBar.Items(1).Text = "Emptying USB read bus..."
        End If
        RES_STR = ReadOnePacketInFromEndPoint6()
        If Len(RES_STR) = 0 Then
            GoTo FinishReadBus
        End If

        If Indx > 4096 Then
            GoTo ErrHand
        End If
        Indx = Indx + 1
        ' DoEvents lets the status bar repaint and the form process input between packets, because
        ' this loop runs on the UI thread.
        Application.DoEvents()
        GoTo dowhile1
FinishReadBus:
        MainStatusBar.Items(1).Text = "USB read bus empty."

        ' Sends the prefix, the 1C/1D bytes, the 1F token and 1E01 together. Wait_Time follows
        ' before anything else is sent or read.
        Resp = SendCommandToUSB(CFG_RES_STR)
        If Resp <> 0 Then
            GoTo ErrHand
        End If
        Wait_Time(100)
        ' If reset bit is high then there is a problem, otherwise assume config reg is ok
        If Bit14Text.Text = "1" Then
            ' The test reads the bit 14 text box, not BitVals. A "1" there aborts even for 12-bit
            ' cards whose BitVals(14) was forced to 0. The configuration string has already been
            ' sent by this point.
            GoTo ErrHand
        End If
        MainStatusBar.Items(1).Text = "Reading back CFG register"

        ' All sixteen tooltips are reset to a placeholder before comparing. Branches that check
        ' only 12 bits leave bits 15 to 12 with this placeholder and with their previous text
        ' color.
        ToolTip1.SetToolTip(Bit15Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit14Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit13Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit12Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit11Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit10Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit9Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit8Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit7Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit6Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit5Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit4Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit3Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit2Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit1Text, "Explanation of error")
        ToolTip1.SetToolTip(Bit0Text, "Explanation of error")


        ' The 5700 command is followed by exactly one packet read. Only that packet is parsed, so
        ' the whole read-back has to arrive in it.
        CodeString = "0000 0000 0000 5700"

        Resp = SendCommandToUSB(CodeString)
        If Resp <> 0 Then
            GoTo ErrHand
        End If

        RES_STR = ReadOnePacketInFromEndPoint6()
        ' The 1A00 command goes out after the packet was read but before the packet is checked for
        ' being empty, so it is sent even when the read-back came back empty.
        CodeString = "0000 0000 1A00 0000 0000"
        Resp = SendCommandToUSB(CodeString)

        If Resp <> 0 Then
            GoTo ErrHand
        End If
        Wait_Time(100)
        ' An empty packet means no read-back and goes to ErrHand. This also holds for "No Card",
        ' which otherwise skips the comparison.
        PktLen = CInt(Len(RES_STR))
        If PktLen = 0 Then
            GoTo ErrHand
        End If
        ' Parses RES_STR as comma-terminated decimal fields. Each comma closes the text since the
        ' previous comma (Loc), and Int(Val(...)) of that text goes into bufInts. Example:
        ' "12,34," stores 12 at i = 3 (Loc 0, length 2) and 34 at i = 6 (Loc 3, length 2). Text
        ' after the last comma is dropped, and a field Val cannot read becomes 0.
        Loc = 0
        Indx2 = 0
        For i = 1 To PktLen
            If VB.Right(VB.Left(RES_STR, i), 1) = "," Then
                bufInts(Indx2) = Int(Val(VB.Right(VB.Left(RES_STR, i - 1), CInt(i - Loc) - 1)))
                Loc = i
                Indx2 = Indx2 + 1
            End If
        Next i
        ' The upper bound Int(Indx2 * 5 / 4) + 4 leaves room for five 4-bit values per four fields
        ' plus four spare slots. With 8 fields it is 14; reading index 244 later needs at least
        ' 192 fields.
        ReDim RES_ARRAY(Int(Indx2 * 5 / 4) + 4)

        Indx = 0
        ' Splits fields into 4-bit values by their position in each group of four. Position 0 is
        ' skipped, position 1 gives only its low nibble, and positions 2 and 3 each give high then
        ' low nibble, so every group adds five values. Example: fields 0, 171, 205, 239 give 11,
        ' then 12 and 13, then 14 and 15. Stp4 is Int(value / 16) and Stp16 the remainder.
        For i = 0 To Indx2 - 1

            ' i / 4 is floating division, so comparing it with Int(i / 4) selects i = 0, 4, 8, and
            ' so on. The (i + 3) and (i + 2) tests below pick positions 1 and 2 the same way,
            ' leaving position 3 to the Else.
            If ((i / 4) = Int(i / 4)) Then GoTo SplitWordDone
            If ((i + 3) / 4) = Int((i + 3) / 4) Then
                Stp4 = CShort(Int(bufInts(i) / 16))
                Stp16 = CShort(Int(Int(bufInts(i)) - (16 * Stp4)))
                RES_ARRAY(Indx) = Stp16
                Indx = Indx + 1
            ElseIf ((i + 2) / 4) = Int((i + 2) / 4) Then
                Stp4 = CShort(Int(bufInts(i) / 16))
                Stp16 = CShort(Int(Int(bufInts(i)) - (16 * Stp4)))
                RES_ARRAY(Indx) = Stp4
                RES_ARRAY(Indx + 1) = Stp16
                Indx = Indx + 2
            Else
                Stp4 = CShort(Int(bufInts(i) / 16))
                Stp16 = CShort(Int(Int(bufInts(i)) - (16 * Stp4)))
                RES_ARRAY(Indx) = Stp4
                RES_ARRAY(Indx + 1) = Stp16
                Indx = Indx + 2
            End If
SplitWordDone:

        Next i

        ' BinStr holds the bits of the T block as text and BinStr3 the nibble after them. BinStr2
        ' and BinStr4 do the same for the B block on two-block cards. These labels match the "T:"
        ' and "B:" in the tooltips and DieIDText.
        RoundStr = ""
        RoundStr2 = ""
        BinStr = ""
        BinStr2 = ""
        BinStr3 = ""
        BinStr4 = ""

        ' Offsets into RES_ARRAY depend on the card and on the saved Format index, not on the
        ' forced FormatCombo value. A packet too short for the chosen offset raises an index error
        ' that goes to ErrHand.
        If Card_Read = "No Card" Then

        ElseIf Card_Read = "DDC216 (revB die) TQFP Daughter Card (Internal)" Then

            ' 12-bit cards: three nibbles make BinStr and the fourth is BinStr3, which lines
            ' BinStr up with the 12 characters of ResultString.
            BinStr = DEC2BIN(RES_ARRAY(0), 4, True) & DEC2BIN(RES_ARRAY(1), 4, True) & DEC2BIN(RES_ARRAY(2), 4, True)
            BinStr3 = DEC2BIN(RES_ARRAY(3), 4, True)

        ElseIf Card_Read = "DDC232-1 Daughter Card" Or Card_Read = "DDC232 Full Grade (revB die) Daughter Card (Internal)" Or Card_Read = "DDC232 Full Grade Daughter Card" Then

            BinStr = DEC2BIN(RES_ARRAY(0), 4, True) & DEC2BIN(RES_ARRAY(1), 4, True) & DEC2BIN(RES_ARRAY(2), 4, True)
            BinStr3 = DEC2BIN(RES_ARRAY(3), 4, True)
            ' Inclusion of CH2 configuration register data for A19 silicon
            If VB6.GetItemString(FormatCombo, Format) = "16 bit" Then
                ' For the B block, "16 bit" reads nibbles from index 64 and any other format from
                ' 80. These offsets are 16 × 4 and 16 × 5.
                BinStr2 = DEC2BIN(RES_ARRAY(64), 4, True) & DEC2BIN(RES_ARRAY(65), 4, True) & DEC2BIN(RES_ARRAY(66), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(67), 4, True)
            Else
                BinStr2 = DEC2BIN(RES_ARRAY(80), 4, True) & DEC2BIN(RES_ARRAY(81), 4, True) & DEC2BIN(RES_ARRAY(82), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(83), 4, True)

            End If
        ElseIf Card_Read = "DDC216 (revE/2322 die) TQFP Daughter Card (Internal)" Then

            ' 16-bit cards use four nibbles for BinStr, matching the 16 characters of
            ' ResultString, and the fifth nibble for BinStr3.
            BinStr = DEC2BIN(RES_ARRAY(0), 4, True) & DEC2BIN(RES_ARRAY(1), 4, True) & DEC2BIN(RES_ARRAY(2), 4, True) & _
                DEC2BIN(RES_ARRAY(3), 4, True)
            BinStr3 = DEC2BIN(RES_ARRAY(4), 4, True)

        ElseIf Card_Read = "DDC232-2 Daughter Card" Or Card_Read = "DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)" Or Card_Read = "DDC232 Full Grade Daughter Card (2)" Then

            BinStr = DEC2BIN(RES_ARRAY(0), 4, True) & DEC2BIN(RES_ARRAY(1), 4, True) & DEC2BIN(RES_ARRAY(2), 4, True) & _
                DEC2BIN(RES_ARRAY(3), 4, True)
            BinStr3 = DEC2BIN(RES_ARRAY(4), 4, True)
            ' Inclusion of CH2 configuration register data for A19 silicon
            If VB6.GetItemString(FormatCombo, Format) = "16 bit" Then
                BinStr2 = DEC2BIN(RES_ARRAY(64), 4, True) & DEC2BIN(RES_ARRAY(65), 4, True) & DEC2BIN(RES_ARRAY(66), 4, True) & _
                    DEC2BIN(RES_ARRAY(67), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(68), 4, True)
            Else
                BinStr2 = DEC2BIN(RES_ARRAY(80), 4, True) & DEC2BIN(RES_ARRAY(81), 4, True) & DEC2BIN(RES_ARRAY(82), 4, True) & _
                    DEC2BIN(RES_ARRAY(83), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(84), 4, True)

            End If

        ElseIf Card_Read = "DDC264 Single Die TQFP Daughter Card (Internal)" Then

            ' The single-die DDC264 reads nothing at index 0. Its only block comes from index 64
            ' for "16 bit" and from 80 otherwise.
            If VB6.GetItemString(FormatCombo, Format) = "16 bit" Then
                BinStr = DEC2BIN(RES_ARRAY(64), 4, True) & DEC2BIN(RES_ARRAY(65), 4, True) & DEC2BIN(RES_ARRAY(66), 4, True) & _
                    DEC2BIN(RES_ARRAY(67), 4, True)
                BinStr3 = DEC2BIN(RES_ARRAY(68), 4, True)
            Else
                BinStr = DEC2BIN(RES_ARRAY(80), 4, True) & DEC2BIN(RES_ARRAY(81), 4, True) & DEC2BIN(RES_ARRAY(82), 4, True) & _
                    DEC2BIN(RES_ARRAY(83), 4, True)
                BinStr3 = DEC2BIN(RES_ARRAY(84), 4, True)
            End If

        ElseIf Card_Read = "DDC264 Daughter Card (internal)" Or Card_Read = "DDC264 Daughter Card" Then

            If VB6.GetItemString(FormatCombo, Format) = "16 bit" Then
                BinStr = DEC2BIN(RES_ARRAY(64), 4, True) & DEC2BIN(RES_ARRAY(65), 4, True) & DEC2BIN(RES_ARRAY(66), 4, True) & _
                    DEC2BIN(RES_ARRAY(67), 4, True)
                BinStr3 = DEC2BIN(RES_ARRAY(68), 4, True)
                ' The B block of the two-die DDC264 cards sits at 192 or 240, three times the T
                ' block's offset of 64 or 80.
                BinStr2 = DEC2BIN(RES_ARRAY(192), 4, True) & DEC2BIN(RES_ARRAY(193), 4, True) & DEC2BIN(RES_ARRAY(194), 4, True) & _
                    DEC2BIN(RES_ARRAY(195), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(196), 4, True)
            Else
                BinStr = DEC2BIN(RES_ARRAY(80), 4, True) & DEC2BIN(RES_ARRAY(81), 4, True) & DEC2BIN(RES_ARRAY(82), 4, True) & _
                    DEC2BIN(RES_ARRAY(83), 4, True)
                BinStr3 = DEC2BIN(RES_ARRAY(84), 4, True)
                BinStr2 = DEC2BIN(RES_ARRAY(240), 4, True) & DEC2BIN(RES_ARRAY(241), 4, True) & DEC2BIN(RES_ARRAY(242), 4, True) & _
                    DEC2BIN(RES_ARRAY(243), 4, True)
                BinStr4 = DEC2BIN(RES_ARRAY(244), 4, True)
            End If

        End If

        ' DieIDText is cleared first, so it stays empty for "No Card" and for unlisted names.
        DieIDText.Text = ""
        If Card_Read = "No Card" Then
            ' "No Card" skips every comparison and goes straight to the closing 1E00 command,
            ' leaving DDCRegsOk true.
            GoTo SkipCfgCorrect

        ElseIf Card_Read = "DDC216 (revB die) TQFP Daughter Card (Internal)" Then
            DieIDText.Text = "T" & BinStr3
            Indx = 11
            Do While Indx >= 0
                ' Takes the character Indx places from the right: Right(s, Indx + 1), then its
                ' first character. With ResultString "100000000001", Indx 11 gives bit 11 and Indx
                ' 0 gives bit 0. If BinStr is shorter than Indx + 1, Right returns it whole and
                ' its first character is compared instead. An empty BinStr gives "", so the bit is
                ' marked red.
                StrS = VB.Left(VB.Right(ResultString, Indx + 1), 1)
                StrLenStr = VB.Left(VB.Right(BinStr, Indx + 1), 1)
                ' Each case sets the box black and puts In (the written bit) and T (the read bit)
                ' in its tooltip. On a mismatch it turns the box red and clears DDCRegsOk; nothing
                ' later sets DDCRegsOk back to true.
                Select Case Indx
                    Case 11
                        Bit11Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit11Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit11Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 10
                        Bit10Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit10Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit10Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 9
                        Bit9Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit9Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit9Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 8
                        Bit8Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit8Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit8Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 7
                        Bit7Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit7Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit7Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 6
                        Bit6Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit6Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit6Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 5
                        Bit5Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit5Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit5Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 4
                        Bit4Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit4Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit4Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 3
                        Bit3Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit3Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit3Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 2
                        Bit2Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit2Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit2Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 1
                        Bit1Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit1Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit1Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 0
                        Bit0Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit0Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit0Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                End Select
                Indx = Indx - 1
            Loop
        ElseIf Card_Read = "DDC232-1 Daughter Card" Or Card_Read = "DDC232 Full Grade (revB die) Daughter Card (Internal)" Or Card_Read = "DDC232 Full Grade Daughter Card" Then
            ' Two-block DDC232 cards show both trailing nibbles in DieIDText, T first and then B
            ' after a semicolon.
            DieIDText.Text = "T" & BinStr3
            DieIDText.Text = DieIDText.Text & ";B" & BinStr4
            Indx = 11
            Do While Indx >= 0
                StrS = VB.Left(VB.Right(ResultString, Indx + 1), 1)
                StrLenStr = VB.Left(VB.Right(BinStr, Indx + 1), 1)
                ' StrLenStr2 is the character at the same position in the B block, taken the same
                ' way as from BinStr.
                StrLenStr2 = VB.Left(VB.Right(BinStr2, Indx + 1), 1)
                Select Case Indx
                    Case 11
                        Bit11Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit11Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        ' In VB, comparison binds before Not, so this is true when either block
                        ' differs from the written bit. The tooltip lists all three values, so the
                        ' user can see which block disagreed.
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit11Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 10
                        Bit10Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit10Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit10Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 9
                        Bit9Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit9Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit9Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 8
                        Bit8Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit8Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit8Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 7
                        Bit7Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit7Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit7Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 6
                        Bit6Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit6Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit6Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 5
                        Bit5Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit5Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit5Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 4
                        Bit4Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit4Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit4Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 3
                        Bit3Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit3Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit3Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 2
                        Bit2Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit2Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit2Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 1
                        Bit1Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit1Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit1Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 0
                        Bit0Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit0Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit0Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                End Select
                Indx = Indx - 1
            Loop
        ElseIf Card_Read = "DDC216 (revE/2322 die) TQFP Daughter Card (Internal)" Or Card_Read = "DDC264 Single Die TQFP Daughter Card (Internal)" Then
            ' The revE DDC216 and the single-die DDC264 compare all 16 bits against the T block
            ' only.
            DieIDText.Text = "T" & BinStr3
            Indx = 15
            Do While Indx >= 0
                StrS = VB.Left(VB.Right(ResultString, Indx + 1), 1)
                StrLenStr = VB.Left(VB.Right(BinStr, Indx + 1), 1)
                Select Case Indx
                    Case 15
                        Bit15Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit15Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit15Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 14
                        Bit14Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit14Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit14Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 13
                        Bit13Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit13Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit13Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 12
                        Bit12Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit12Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit12Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 11
                        Bit11Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit11Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit11Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 10
                        Bit10Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit10Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit10Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 9
                        Bit9Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit9Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit9Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 8
                        Bit8Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit8Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit8Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 7
                        Bit7Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit7Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit7Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 6
                        Bit6Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit6Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit6Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 5
                        Bit5Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit5Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit5Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 4
                        Bit4Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit4Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit4Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 3
                        Bit3Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit3Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit3Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 2
                        Bit2Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit2Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit2Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 1
                        Bit1Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit1Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit1Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 0
                        Bit0Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit0Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr)
                        If Not StrS = StrLenStr Then
                            Bit0Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                End Select
                Indx = Indx - 1
            Loop
        ElseIf Card_Read = "DDC232-2 Daughter Card" Or Card_Read = "DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)" _
            Or Card_Read = "DDC232 Full Grade Daughter Card (2)" Or Card_Read = "DDC264 Daughter Card (internal)" Or Card_Read = "DDC264 Daughter Card" Then
            ' Two-block 16-bit cards, including both two-die DDC264 entries, compare all 16 bits
            ' against both blocks.
            DieIDText.Text = "T" & BinStr3 & ";B" & BinStr4
            Indx = 15
            Do While Indx >= 0
                StrS = VB.Left(VB.Right(ResultString, Indx + 1), 1)
                StrLenStr = VB.Left(VB.Right(BinStr, Indx + 1), 1)
                StrLenStr2 = VB.Left(VB.Right(BinStr2, Indx + 1), 1)
                Select Case Indx
                    Case 15
                        Bit15Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit15Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit15Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 14
                        Bit14Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit14Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit14Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 13
                        Bit13Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit13Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit13Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 12
                        Bit12Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit12Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit12Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 11
                        Bit11Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit11Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit11Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 10
                        Bit10Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit10Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit10Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 9
                        Bit9Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit9Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit9Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 8
                        Bit8Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit8Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit8Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 7
                        Bit7Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit7Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit7Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 6
                        Bit6Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit6Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit6Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 5
                        Bit5Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit5Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit5Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 4
                        Bit4Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit4Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit4Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 3
                        Bit3Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit3Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit3Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 2
                        Bit2Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit2Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit2Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 1
                        Bit1Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit1Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit1Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                    Case 0
                        Bit0Text.ForeColor = Color.Black
                        ToolTip1.SetToolTip(Bit0Text, "In:" & StrS & Chr(10) & "T:" & StrLenStr & Chr(10) & "B:" & StrLenStr2)
                        If Not StrS = StrLenStr Or Not StrS = StrLenStr2 Then
                            Bit0Text.ForeColor = Color.Red
                            DDCRegsOk = False
                        End If
                End Select
                Indx = Indx - 1
            Loop
        End If

SkipCfgCorrect:
        ' The closing 1E00 command is sent only on this path; ErrHand does not send it.
        CFG_RES_STR = "0000 0000 0000 1E00"
        Resp = SendCommandToUSB(CFG_RES_STR)
        If Resp <> 0 Then
            GoTo ErrHand
        End If

        ' Restores the saved indices. Format and ChannelCount are assigned again after
        ' ConvConfigCombo, so the saved values are the last ones written to those combos.
        FormatCombo.SelectedIndex = Format
        ChannelCount.SelectedIndex = CC
        ConvConfigCombo.SelectedIndex = ConvCfg
        FormatCombo.SelectedIndex = Format
        ChannelCount.SelectedIndex = CC
        ' nDvalidRead gets back the Val result formatted without decimals, so "2.6" returns as "3"
        ' and non-numeric text as "0".
        nDvalidRead.Text = VB6.Format(nDval_Read, "0")

        ' Erase sets both array variables to Nothing. Each click declares its own copies, so
        ' nothing carries over to the next run.
        Erase bufInts
        Erase RES_ARRAY

        Wait_Time(10)
        ' Pushes the restored settings to the FPGA. If FPGARegsOk is false afterwards, the success
        ' path turns into ErrHand, which restores the settings and pushes once more.
        WriteRegsC_Click(eventSender, eventArgs)
        If Not FPGARegsOk Then
            GoTo ErrHand
        End If
        Wait_Time(10)

        MainStatusBar.Items(1).Text = "Wrote Config Register Data"
        GoTo FinishWriteVerifyConfig
' Reached by GoTo from every failed check and by any raised error. It repeats the restore and FPGA
' push of the success path, but it does not stop on the FPGA result.
ErrHand:

        FormatCombo.SelectedIndex = Format
        ChannelCount.SelectedIndex = CC
        ConvConfigCombo.SelectedIndex = ConvCfg
        FormatCombo.SelectedIndex = Format
        ChannelCount.SelectedIndex = CC
        nDvalidRead.Text = VB6.Format(nDval_Read, "0")

        Erase bufInts
        Erase RES_ARRAY
        Wait_Time(10)
        ' The push runs even though an error got here, so the user's own settings reach the FPGA
        ' again whenever WriteRegsC_Click can send them.
        WriteRegsC_Click(eventSender, eventArgs)
        Wait_Time(10)
        MainStatusBar.Items(1).Text = "Error Writing/Reading Config Register"
        ' The FPGA message replaces the general one when FPGARegsOk is false after this final
        ' push.
        If Not FPGARegsOk Then
            MainStatusBar.Items(1).Text = "Error W/R Config Reg and FPGA regs"
        End If

        ' Every error exit ends with DDCRegsOk false, even when no bit was compared.
        DDCRegsOk = False

' Both paths end here. The success path jumps over ErrHand with GoTo FinishWriteVerifyConfig.
FinishWriteVerifyConfig:

    End Sub

End Class
