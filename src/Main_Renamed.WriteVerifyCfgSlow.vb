' Writes the values typed into the Bit text boxes to a chained configuration register over USB,
' then reads the chain back to check them. WriteVerfCFG_Click first runs WriteRegs_Click with
' display index 2. It then builds one command string with an entry per bit, from Bit15 down to
' Bit0, and sends it through SendCommandToUSB. Next it samples the chain one position at a time
' with ReadOnePacketInFromEndPoint6, collecting a top run and a bottom run of bits. Each text box
' is coloured and given a tooltip by comparing its typed digit with both runs. Both the normal end
' and the error label send the closing command, restore the saved ConvConfigCombo index and call
' WriteRegs_Click again.
Option Strict Off
Option Explicit On

Imports NationalInstruments.NI4882
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' The handler changes shared form state: the ConvConfigCombo selection, every Bit text box's
    ''' tooltip and ForeColor, and status bar items 1 and 2. A caller that reads any of these
    ''' afterwards sees the values left by this run.
    ''' </summary>
    Public Sub WriteVerfCFG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WriteVerfCFG.Click
        Dim Status As Short
        ' IOCnt is the sample position, from 0 to 639. ChrCnt counts commas in a packet, and ii
        ' counts repeated sends. The comma positions are Short, which is why the scans below stop
        ' at 32765.
        Dim IOCnt, ChrCnt, ii, CommaPos1, CommaPos2 As Short
        Dim IOString, InputString As String
        Dim temp As Short
        Dim Value As Double
        Dim SaveDisplay As Short
        ' Index 2 is forced while WriteRegs_Click runs. The user's selection is put back on both
        ' the success and error paths.
        SaveDisplay = ConvConfigCombo.SelectedIndex
        ConvConfigCombo.SelectedIndex = 2
        WriteRegs_Click(eventSender, eventArgs)
        ' The same 100 wait follows the WriteRegs_Click call on the normal exit. The error exit
        ' has no such wait.
        Wait_Time(100)
        ' The pieces join to "0000 0000 0000 1100 1200 ". Each bit then adds "12" followed by the
        ' text INT2HEXbyte leaves in TMGoodValue, and then "1101 1100 ".
        IOString = "0000 0000 0000 1" & "1" & "00 " & "1" & "2" & "00 "

        Dim TMGoodValue As String = "  " 'holds the hex value of the current bit
        Dim isTM As Boolean = False 'whether the valid chain is a TM chain
        Dim TMInput As String = "" 'holds the value of the input pins for a TM 
        ' Only Bit15's visibility sets isTM. Bit14 to Bit12 add their entries whenever they
        ' themselves are visible. Every entry also appends its digit to TMInput, in the same order
        ' as the command, so position 1 of TMInput is the first bit sent.
        If Bit15Text.Visible = True Then
            isTM = True
            ' Val gives 0 for text that is not a number, and Int floors the result. So "1.7" gives
            ' 1, while "-0.5" gives -1, which formats as "-1" and makes TMInput one character
            ' longer than one digit per bit.
            temp = Int(Val(Bit15Text.Text))
            INT2HEXbyte(temp, TMGoodValue)
            IOString = IOString & "12" & TMGoodValue & " "
            IOString = IOString & "11" & "01 1100 "
            TMInput = TMInput & VB6.Format(Int(Val(Bit15Text.Text)), "0")
        End If
        If Bit14Text.Visible = True Then
            temp = Int(Val(Bit14Text.Text))
            INT2HEXbyte(temp, TMGoodValue)
            IOString = IOString & "12" & TMGoodValue & " "
            IOString = IOString & "11" & "01 1100 "
            TMInput = TMInput & VB6.Format(Int(Val(Bit14Text.Text)), "0")
        End If
        If Bit13Text.Visible = True Then
            temp = Int(Val(Bit13Text.Text))
            INT2HEXbyte(temp, TMGoodValue)
            IOString = IOString & "12" & TMGoodValue & " "
            IOString = IOString & "11" & "01 1100 "
            TMInput = TMInput & VB6.Format(Int(Val(Bit13Text.Text)), "0")
        End If
        If Bit12Text.Visible = True Then
            temp = Int(Val(Bit12Text.Text))
            INT2HEXbyte(temp, TMGoodValue)
            IOString = IOString & "12" & TMGoodValue & " "
            IOString = IOString & "11" & "01 1100 "
            TMInput = TMInput & VB6.Format(Int(Val(Bit12Text.Text)), "0")
        End If
        Dim ND1 As Short
        Dim ND2 As Short
        Dim B0ND1 As Short
        ' Bit11, Bit10, Bit9 and Bit2 to Bit0 use CInt instead of Val. Non-numeric text here
        ' throws out of the handler rather than reaching WriteConfigError, because that label is
        ' entered only by GoTo. CInt also rounds, so "1.5" becomes 2.
        ND1 = CInt(Bit11Text.Text)
        ND2 = CInt(Bit10Text.Text)
        B0ND1 = CInt(Bit9Text.Text)
        INT2HEXbyte(ND1, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(ND1, "0")
        INT2HEXbyte(ND2, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(ND2, "0")
        INT2HEXbyte(B0ND1, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(B0ND1, "0")
        ' Bit8 down to Bit3 are always sent, converted the same way as Bit15 to Bit12.
        temp = Int(Val(Bit8Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit8Text.Text)), "0")
        temp = Int(Val(Bit7Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit7Text.Text)), "0")
        temp = Int(Val(Bit6Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit6Text.Text)), "0")
        temp = Int(Val(Bit5Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit5Text.Text)), "0")
        temp = Int(Val(Bit4Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit4Text.Text)), "0")
        temp = Int(Val(Bit3Text.Text))
        INT2HEXbyte(temp, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(Int(Val(Bit3Text.Text)), "0")
        Dim B2 As Short
        Dim B1 As Short
        Dim B0 As Short
        ' B0 is read first, but B2, B1 and B0 are sent in that order. This keeps the descending
        ' order shared by the command string and TMInput.
        B0 = CInt(Bit0Text.Text)
        B1 = CInt(Bit1Text.Text)
        B2 = CInt(Bit2Text.Text)
        INT2HEXbyte(B2, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(B2, "0")
        INT2HEXbyte(B1, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(B1, "0")
        INT2HEXbyte(B0, TMGoodValue)
        IOString = IOString & "12" & TMGoodValue & " "
        IOString = IOString & "11" & "01 1100 "
        TMInput = TMInput & VB6.Format(B0, "0")

        'send the string
        Status = SendCommandToUSB(IOString)
        ' Any non-zero status from SendCommandToUSB counts as a failure. The read-back is skipped
        ' and the error exit restores the display.
        If Status <> 0 Then
            'yep, there is a problem
            GoTo WriteConfigError
        End If
        'It seems that there is no problem, lets read the register back
        MainStatusBar.Items.Item(1).Text = "Reading back CFG register"

        'Let's check that what we expect is the same as what we got...

        ToolTip1.SetToolTip(Bit15Text, "Explanation of error")
        ' All sixteen tooltips go back to the placeholder before sampling. Boxes that are not
        ' compared later therefore show no Input/Top/Bottom text from an earlier run.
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
        Dim TopComp As String
        Dim BottomComp As String
        ' This command is sent once before sampling. Its 1A01 entry pairs with the 1A00 entry in
        ' the closing command that both exits send.
        IOString = "0000 0000 0000 1B00 1A01 1E00 D000"
        Status = SendCommandToUSB(IOString)
        If Status <> 0 Then
            GoTo WriteConfigError
        End If
        ' TopComp and BottomComp gain one character per sampled position, in sampling order, so
        ' character n is the nth sample of that run.
        TopComp = ""
        BottomComp = ""
        ' The non-TM chain samples 16 top positions (0 to 15) and 16 bottom positions (320 to
        ' 335). Apart from iteration 16, iterations outside those ranges only update the status
        ' text.
        If isTM = False Then
            For IOCnt = 0 To 639
                ' Status item 2 shows the position counted from 1, so it runs from Bit:1 to
                ' Bit:640.
                MainStatusBar.Items.Item(2).Text = "Bit:" & VB6.Format(IOCnt + 1, "0")
                If IOCnt <= 15 Then
                    'reading top
                    IOString = "0000 0000 0000 D001"
                    ' Each sample sends D001, waits Wait_Time(5), then reads one packet from
                    ' endpoint 6 and parses it.
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                    Wait_Time(5)
                    ' The packet is treated as comma-separated text. Only the field located by the
                    ' 55th and 56th commas below is used.
                    InputString = ReadOnePacketInFromEndPoint6()
                    ' ChrCnt restarts for every packet. CommaPos1 starts at 1, so Left with length
                    ' 1 exposes the first character.
                    ChrCnt = 0
                    CommaPos1 = 1
                    Do While True
                        ' Commas are counted from the first character; a scan that reaches
                        ' position 32765 without the 56th jumps to the error exit. The loop stops
                        ' with CommaPos2 on the 55th comma and CommaPos1 on the 56th.
                        If VB.Right(VB.Left(InputString, CommaPos1), 1) = "," Then
                            ChrCnt = ChrCnt + 1
                        End If
                        If ChrCnt = 55 Then CommaPos2 = CommaPos1
                        If ChrCnt = 56 Then Exit Do
                        Select Case CommaPos1
                            Case 0
                                GoTo WriteConfigError
                            Case 32765
                                GoTo WriteConfigError
                        End Select
                        CommaPos1 = CommaPos1 + 1
                    Loop
                    ' The slice is the CommaPos1 - CommaPos2 characters that end at the 55th
                    ' comma. With the 55th comma at 200 and the 56th at 203, Left gives 200
                    ' characters and Right keeps positions 198 to 200. Val then reads the leading
                    ' digits and stops at the comma.
                    Value = Val(VB.Right(VB.Left(InputString, CommaPos2), CommaPos1 - CommaPos2))
                    ' The compared digit is the second character from the right of DEC2BIN(Value,
                    ' 8, True). If that call returned "00000010", the character is "1" and "1" is
                    ' appended. Option Strict Off lets the one-character string compare with the
                    ' number 1.
                    If VB.Left(VB.Right(DEC2BIN(Value, 8, True), 2), 1) = 1 Then
                        TopComp = TopComp & "1"
                    Else
                        TopComp = TopComp & "0"
                    End If
                    ' After every sample, 0000 D000 1B01 1B00 is sent before the next position. A
                    ' failed send leaves through the error exit.
                    IOString = "0000 D000 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                ElseIf IOCnt >= 320 And IOCnt <= 335 Then
                    'reading bottom
                    IOString = "0000 0000 0000 D001"
                    ' Bottom positions are sampled and decoded exactly like the top ones but fill
                    ' BottomComp. TopComp and BottomComp are compared position by position later.
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                    Wait_Time(5)
                    InputString = ReadOnePacketInFromEndPoint6()
                    ChrCnt = 0
                    CommaPos1 = 1
                    Do While True
                        If VB.Right(VB.Left(InputString, CommaPos1), 1) = "," Then
                            ChrCnt = ChrCnt + 1
                        End If
                        If ChrCnt = 55 Then CommaPos2 = CommaPos1
                        If ChrCnt = 56 Then Exit Do
                        Select Case CommaPos1
                            Case 0
                                GoTo WriteConfigError
                            Case 32765
                                GoTo WriteConfigError
                        End Select
                        CommaPos1 = CommaPos1 + 1
                    Loop
                    Value = Val(VB.Right(VB.Left(InputString, CommaPos2), CommaPos1 - CommaPos2))
                    If VB.Left(VB.Right(DEC2BIN(Value, 8, True), 2), 1) = 1 Then
                        BottomComp = BottomComp & "1"
                    Else
                        BottomComp = BottomComp & "0"
                    End If
                    IOString = "0000 D000 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                ElseIf IOCnt = 16 Or IOCnt = 320 Then
                    IOString = "0000 0000 0000 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00"
                    For ii = 2 To 10
                        IOString = IOString & " 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00"
                    Next ii
                    For ii = 1 To 6
                        Status = SendCommandToUSB(IOString)
                        If Status <> 0 Then GoTo WriteConfigError
                    Next ii
                    IOString = "0000 0000 0000 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                End If
            Next IOCnt
        Else
            ' The TM chain reads 20 top and 20 bottom positions. The compare step later uses only
            ' the first 16 characters of each run.
            For IOCnt = 0 To 639
                MainStatusBar.Items.Item(2).Text = "Bit:" & VB6.Format(IOCnt + 1, "0")
                If IOCnt <= 19 Then
                    'reading top
                    IOString = "0000 0000 0000 D001"
                    ' Top samples on the TM chain follow the same D001, wait, read and 55th-comma
                    ' decode steps as on the 12-bit chain.
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                    Wait_Time(5)
                    InputString = ReadOnePacketInFromEndPoint6()
                    ChrCnt = 0
                    CommaPos1 = 1
                    Do While True
                        If VB.Right(VB.Left(InputString, CommaPos1), 1) = "," Then
                            ChrCnt = ChrCnt + 1
                        End If
                        If ChrCnt = 55 Then CommaPos2 = CommaPos1
                        If ChrCnt = 56 Then Exit Do
                        Select Case CommaPos1
                            Case 0
                                GoTo WriteConfigError
                            Case 32765
                                GoTo WriteConfigError
                        End Select
                        CommaPos1 = CommaPos1 + 1
                    Loop
                    Value = Val(VB.Right(VB.Left(InputString, CommaPos2), CommaPos1 - CommaPos2))
                    If VB.Left(VB.Right(DEC2BIN(Value, 8, True), 2), 1) = 1 Then
                        TopComp = TopComp & "1"
                    Else
                        TopComp = TopComp & "0"
                    End If
                    IOString = "0000 D000 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                ElseIf IOCnt >= 320 And IOCnt <= 339 Then
                    'reading bottom
                    IOString = "0000 0000 0000 D001"
                    ' Bottom samples on the TM chain use the same read and decode. This comma scan
                    ' stops only when the 56th comma is found.
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                    Wait_Time(5)
                    InputString = ReadOnePacketInFromEndPoint6()
                    ChrCnt = 0
                    CommaPos1 = 1
                    Do While True
                        If VB.Right(VB.Left(InputString, CommaPos1), 1) = "," Then
                            ChrCnt = ChrCnt + 1
                        End If
                        If ChrCnt = 55 Then CommaPos2 = CommaPos1
                        If ChrCnt = 56 Then Exit Do
                        CommaPos1 = CommaPos1 + 1
                    Loop
                    Value = Val(VB.Right(VB.Left(InputString, CommaPos2), CommaPos1 - CommaPos2))
                    If VB.Left(VB.Right(DEC2BIN(Value, 8, True), 2), 1) = 1 Then
                        BottomComp = BottomComp & "1"
                    Else
                        BottomComp = BottomComp & "0"
                    End If
                    IOString = "0000 D000 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                ElseIf IOCnt = 20 Or IOCnt = 324 Then
                    IOString = "0000 0000 0000 1B01 1B00"
                    For ii = 2 To 10
                        IOString = IOString & " 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00"
                    Next ii
                    For ii = 1 To 6
                        Status = SendCommandToUSB(IOString)
                        If Status <> 0 Then GoTo WriteConfigError
                    Next ii
                    IOString = "0000 0000 0000 1B01 1B00 1B01 1B00 1B01 1B00 1B01 1B00"
                    Status = SendCommandToUSB(IOString)
                    If Status <> 0 Then GoTo WriteConfigError
                End If
            Next IOCnt
        End If
        ' Clears the position counter once sampling ends, whichever chain was read.
        MainStatusBar.Items.Item(2).Text = ""
        ' On the TM chain (16 one-digit values) Bit15 to Bit12 come first. They are compared here
        ' and cut off, so Bit11 to Bit0 then compare as on the 12-bit chain.
        If isTM And Len(TMInput) = 16 Then
            ' Input, Top and Bottom each show position 1 of their strings. Bit14 uses position 2,
            ' Bit13 position 3 and Bit12 position 4.
            ToolTip1.SetToolTip(Bit15Text, "Input:" & VB.Right(VB.Left(TMInput, 1), 1) & " Top:" & VB.Right(VB.Left(TopComp, 1), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 1), 1))
            ' A box gets the first colour only when its typed digit equals both the top and the
            ' bottom sample. Any mismatch gives &HC0.
            If VB.Right(VB.Left(TMInput, 1), 1) = VB.Right(VB.Left(TopComp, 1), 1) And VB.Right(VB.Left(TMInput, 1), 1) = VB.Right(VB.Left(BottomComp, 1), 1) Then
                Bit15Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit15Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit14Text, "Input:" & VB.Right(VB.Left(TMInput, 2), 1) & " Top:" & VB.Right(VB.Left(TopComp, 2), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 2), 1))
            If VB.Right(VB.Left(TMInput, 2), 1) = VB.Right(VB.Left(TopComp, 2), 1) And VB.Right(VB.Left(TMInput, 2), 1) = VB.Right(VB.Left(BottomComp, 2), 1) Then
                Bit14Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit14Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit13Text, "Input:" & VB.Right(VB.Left(TMInput, 3), 1) & " Top:" & VB.Right(VB.Left(TopComp, 3), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 3), 1))
            If VB.Right(VB.Left(TMInput, 3), 1) = VB.Right(VB.Left(TopComp, 3), 1) And VB.Right(VB.Left(TMInput, 3), 1) = VB.Right(VB.Left(BottomComp, 3), 1) Then
                Bit13Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit13Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit12Text, "Input:" & VB.Right(VB.Left(TMInput, 4), 1) & " Top:" & VB.Right(VB.Left(TopComp, 4), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 4), 1))
            If VB.Right(VB.Left(TMInput, 4), 1) = VB.Right(VB.Left(TopComp, 4), 1) And VB.Right(VB.Left(TMInput, 4), 1) = VB.Right(VB.Left(BottomComp, 4), 1) Then
                Bit12Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit12Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ' Mid from 5 drops the first four characters. TMInput becomes 12 long, and the
            ' 20-character TopComp and BottomComp become 16, whose first 12 are compared next.
            TMInput = VB.Mid(TMInput, 5)
            TopComp = VB.Mid(TopComp, 5)
            BottomComp = VB.Mid(BottomComp, 5)
        End If
        ' The length is 12 when every value formatted to one digit. Otherwise only the tooltips go
        ' back to the placeholder, and the colours from the last run stay.
        If Len(TMInput) = 12 Then
            ' Positions 1 to 12 map to Bit11 down to Bit0, whichever chain was read. For example,
            ' TMInput "100000000001" with TopComp and BottomComp both starting "1" leaves Bit11 in
            ' the match colour.
            ToolTip1.SetToolTip(Bit11Text, "Input:" & VB.Right(VB.Left(TMInput, 1), 1) & " Top:" & VB.Right(VB.Left(TopComp, 1), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 1), 1))
            ' Same rule as for the TM bits: the match colour needs agreement with both runs at
            ' this position, otherwise &HC0.
            If VB.Right(VB.Left(TMInput, 1), 1) = VB.Right(VB.Left(TopComp, 1), 1) And VB.Right(VB.Left(TMInput, 1), 1) = VB.Right(VB.Left(BottomComp, 1), 1) Then
                Bit11Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit11Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit10Text, "Input:" & VB.Right(VB.Left(TMInput, 2), 1) & " Top:" & VB.Right(VB.Left(TopComp, 2), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 2), 1))
            If VB.Right(VB.Left(TMInput, 2), 1) = VB.Right(VB.Left(TopComp, 2), 1) And VB.Right(VB.Left(TMInput, 2), 1) = VB.Right(VB.Left(BottomComp, 2), 1) Then
                Bit10Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit10Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit9Text, "Input:" & VB.Right(VB.Left(TMInput, 3), 1) & " Top:" & VB.Right(VB.Left(TopComp, 3), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 3), 1))
            If VB.Right(VB.Left(TMInput, 3), 1) = VB.Right(VB.Left(TopComp, 3), 1) And VB.Right(VB.Left(TMInput, 3), 1) = VB.Right(VB.Left(BottomComp, 3), 1) Then
                Bit9Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit9Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit8Text, "Input:" & VB.Right(VB.Left(TMInput, 4), 1) & " Top:" & VB.Right(VB.Left(TopComp, 4), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 4), 1))
            If VB.Right(VB.Left(TMInput, 4), 1) = VB.Right(VB.Left(TopComp, 4), 1) And VB.Right(VB.Left(TMInput, 4), 1) = VB.Right(VB.Left(BottomComp, 4), 1) Then
                Bit8Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit8Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit7Text, "Input:" & VB.Right(VB.Left(TMInput, 5), 1) & " Top:" & VB.Right(VB.Left(TopComp, 5), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 5), 1))
            If VB.Right(VB.Left(TMInput, 5), 1) = VB.Right(VB.Left(TopComp, 5), 1) And VB.Right(VB.Left(TMInput, 5), 1) = VB.Right(VB.Left(BottomComp, 5), 1) Then
                Bit7Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit7Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit6Text, "Input:" & VB.Right(VB.Left(TMInput, 6), 1) & " Top:" & VB.Right(VB.Left(TopComp, 6), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 6), 1))
            If VB.Right(VB.Left(TMInput, 6), 1) = VB.Right(VB.Left(TopComp, 6), 1) And VB.Right(VB.Left(TMInput, 6), 1) = VB.Right(VB.Left(BottomComp, 6), 1) Then
                Bit6Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit6Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit5Text, "Input:" & VB.Right(VB.Left(TMInput, 7), 1) & " Top:" & VB.Right(VB.Left(TopComp, 7), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 7), 1))
            If VB.Right(VB.Left(TMInput, 7), 1) = VB.Right(VB.Left(TopComp, 7), 1) And VB.Right(VB.Left(TMInput, 7), 1) = VB.Right(VB.Left(BottomComp, 7), 1) Then
                Bit5Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit5Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit4Text, "Input:" & VB.Right(VB.Left(TMInput, 8), 1) & " Top:" & VB.Right(VB.Left(TopComp, 8), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 8), 1))
            If VB.Right(VB.Left(TMInput, 8), 1) = VB.Right(VB.Left(TopComp, 8), 1) And VB.Right(VB.Left(TMInput, 8), 1) = VB.Right(VB.Left(BottomComp, 8), 1) Then
                Bit4Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit4Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit3Text, "Input:" & VB.Right(VB.Left(TMInput, 9), 1) & " Top:" & VB.Right(VB.Left(TopComp, 9), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 9), 1))
            If VB.Right(VB.Left(TMInput, 9), 1) = VB.Right(VB.Left(TopComp, 9), 1) And VB.Right(VB.Left(TMInput, 9), 1) = VB.Right(VB.Left(BottomComp, 9), 1) Then
                Bit3Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit3Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit2Text, "Input:" & VB.Right(VB.Left(TMInput, 10), 1) & " Top:" & VB.Right(VB.Left(TopComp, 10), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 10), 1))
            If VB.Right(VB.Left(TMInput, 10), 1) = VB.Right(VB.Left(TopComp, 10), 1) And VB.Right(VB.Left(TMInput, 10), 1) = VB.Right(VB.Left(BottomComp, 10), 1) Then
                Bit2Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit2Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit1Text, "Input:" & VB.Right(VB.Left(TMInput, 11), 1) & " Top:" & VB.Right(VB.Left(TopComp, 11), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 11), 1))
            If VB.Right(VB.Left(TMInput, 11), 1) = VB.Right(VB.Left(TopComp, 11), 1) And VB.Right(VB.Left(TMInput, 11), 1) = VB.Right(VB.Left(BottomComp, 11), 1) Then
                Bit1Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit1Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
            ToolTip1.SetToolTip(Bit0Text, "Input:" & VB.Right(VB.Left(TMInput, 12), 1) & " Top:" & VB.Right(VB.Left(TopComp, 12), 1) & " Bottom:" & VB.Right(VB.Left(BottomComp, 12), 1))
            If VB.Right(VB.Left(TMInput, 12), 1) = VB.Right(VB.Left(TopComp, 12), 1) And VB.Right(VB.Left(TMInput, 12), 1) = VB.Right(VB.Left(BottomComp, 12), 1) Then
                Bit0Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Else
                Bit0Text.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            End If
        Else
            ' This branch is reached, for example, on a TM chain where one box held 10. TMInput is
            ' then 17 long, so neither compare block ran.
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
        End If
        ' This is the same closing string the error exit sends. It follows both the compare step
        ' and the placeholder branch.
        IOString = "0000 0000 0000 1B00 1A00 D000"
        Status = SendCommandToUSB(IOString)
        If Status <> 0 Then
            GoTo WriteConfigError
        End If
        ' Puts back the user's index and re-runs WriteRegs_Click with it, followed by the same 100
        ' wait used after the first call.
        ConvConfigCombo.SelectedIndex = SaveDisplay
        WriteRegs_Click(eventSender, eventArgs)
        Wait_Time(100)
        MainStatusBar.Items.Item(1).Text = "Done reading CFG register"
        ' This overwrites the text set on the line before, so "Wrote Config Register Data" is what
        ' status item 1 shows.
        MainStatusBar.Items.Item(1).Text = "Wrote Config Register Data"
        Exit Sub
' Any failed send or rejected packet jumps here. This exit sends the closing 1A00 command and
' puts the saved combo selection back.
WriteConfigError:
        ' The status of this send is not checked, so the restore steps below run even if it fails.
        Status = SendCommandToUSB("0000 0000 0000 1B00 1A00 D000")
        ConvConfigCombo.SelectedIndex = SaveDisplay
        ' WriteRegs_Click runs again with the restored index. Status item 1 is then set to the
        ' error text, while item 2 keeps whatever position was last shown.
        WriteRegs_Click(eventSender, eventArgs)
        MainStatusBar.Items.Item(1).Text = "Error Writing Config Register"
    End Sub
End Class
