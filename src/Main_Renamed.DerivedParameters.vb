' Turns the register fields typed into this form into readable timing figures, and sets up the
' display controls for each bit of a 16-bit register. EvaluateDerivedParameters reads the master
' clock and the count fields in a fixed order and writes frequencies, duty cycles, integration
' times, a sample rate and suggested wait values into output controls. It returns at the first
' empty or zero input, so every output after that point keeps whatever it showed before.
' SetBitField shows or hides one bit's label, name and value box, and records that visibility in
' the matching BitNV flag. Bit7Text, which SetBitField fills for bit 7, also selects the low wait
' time used by EvaluateDerivedParameters.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Main_Renamed ' Main form code for DDC 264 Evaluation Program
  Inherits System.Windows.Forms.Form

#Region "VB form defined variables"
#End Region

#Region "3243 register variables"
#End Region

#Region "Controls"
#End Region

#Region "Non-Contious VB form defined functions"
  ''' <summary>
  ''' Every path returns 0, the only value ever assigned to the result. The whole routine runs only
  ''' while FirstLoad is True. It works in stages (CLK, conversion sample rate, DCLK, CLKCFG, wait
  ''' checks), and a missing input stops all the stages after it.
  ''' </summary>
  Public Function EvaluateDerivedParameters(ByVal Sender As System.Object, ByVal e As System.EventArgs) ' evaluates different parameters at different times
    ' Holds a derived clock rate in Hz rather than a period: the master rate divided by high plus
    ' low counts. It is reused for CLK, then DCLK, then CLKCFG, each overwriting the one before.
    Dim RDCLK_Period As Double
    Dim CLK_CGF_High As Double
    Dim CLK_CGF_Low As Double
    Dim MasterClkPeriod As Double
    Dim CLK_High As Double
    Dim CLK_Low As Double
    Dim RCLK_High As Double
    Dim RCLK_Low As Double

    EvaluateDerivedParameters = 0
    If Not FirstLoad Then Exit Function

    ' An empty nDvalidRead stops the whole evaluation, even though the later stages never read it.
    If nDvalidRead.Text = "" Then Exit Function
    ' Rounds nDvalidRead up to an even number. For example "7" gives 7/2 = 3.5 against Int 3, so
    ' it is odd and becomes 8. Even values are left as typed.
    If Val(nDvalidRead.Text) / 2 <> Int(Val(nDvalidRead.Text) / 2) Then
      ' With Option Strict Off the text is converted to a number for this comparison. &HFFFFFE is
      ' 16777214, so an odd value of 16777215 or more is clamped to that even maximum instead of
      ' being incremented.
      If nDvalidRead.Text < &HFFFFFE Then
        ' String plus Integer under Option Strict Off is numeric addition, not concatenation, so
        ' "7" becomes "8" and not "71".
        nDvalidRead.Text = nDvalidRead.Text + 1
      Else
        nDvalidRead.Text = &HFFFFFE
      End If
    End If

    'evaluate master clock
    If MasterClkFreq.Text = "" Then Exit Function
    ' Converts the MHz entry to Hz. For example, 20 gives 20,000,000.
    MasterClkPeriod = Val(MasterClkFreq.Text) * 1000000.0#
    'evaluate clk and Convd speeds
    If ClkCountHigh.Text = "" Then Exit Function
    If ClkCountLow.Text = "" Then Exit Function
    ' Each count field is stored one less than the number of master cycles, so 0 means one cycle.
    ' For example, with 20 MHz and high = low = 4, the divisor is 5 + 5 = 10, giving 2.000 MHz at
    ' 50.000% high.
    CLK_High = Val(ClkCountHigh.Text) + 1
    CLK_Low = Val(ClkCountLow.Text) + 1
    ' After the +1 offsets, the sum can only be zero for negative entries such as -1 and -1. This
    ' guards the division below.
    If (CLK_High + CLK_Low) = 0 Then Exit Function
    RDCLK_Period = MasterClkPeriod / (CLK_High + CLK_Low)
    ' Zero when the master clock is 0. Stops before any output is written for this stage.
    If RDCLK_Period = 0 Then Exit Function
    CLKfreq.Text = VB6.Format(RDCLK_Period / 1000000.0#, "#0.000") & " MHz"
    If (CLK_High + CLK_Low) = 0 Then Exit Function
    ' The duty cycle is the high share of the divisor as a percentage. For example, high 2 and low
    ' 6 (counts 3 and 7) give 30.000% high.
    CLKduty.Text = VB6.Format(100 * CLK_High / (CLK_High + CLK_Low), "#0.000") & "% high"
    ' Count divided by the clock rate gives seconds, and times 1e6 gives microseconds. For
    ' example, 1000 counts at 2 MHz is 500.000 uS. This runs before the emptiness checks below,
    ' and Val("") is 0, so an empty field shows 0.000 uS.
    ConvLowIntTime.Text = VB6.Format(1 / RDCLK_Period * Val(ConvLowInt.Text) * 1000000.0#, "#0.000") & " uS"
    ConvHighIntTime.Text = VB6.Format(1 / RDCLK_Period * Val(ConvHighInt.Text) * 1000000.0#, "#0.000") & " uS"
    ' An empty integration count stops here, leaving the sample rate, DCLK, CLKCFG and the wait
    ' checks unchanged.
    If ConvHighInt.Text = "" Then Exit Function
    If ConvLowInt.Text = "" Then Exit Function
    Dim TotalIntTime As Double

    ' evaluate conv sample time
    TotalIntTime = 1 / RDCLK_Period * Val(ConvHighInt.Text)
    ' TotalIntTime is the high plus low integration time in seconds, measured in CLK cycles.
    TotalIntTime = TotalIntTime + 1 / RDCLK_Period * Val(ConvLowInt.Text)
    ' Zero when both integration counts are 0. This prevents a division by zero in the rate below.
    If TotalIntTime = 0 Then Exit Function
    ' Two conversions per combined period, reported as an average in kHz. For example, 1000 + 1000
    ' counts at 2 MHz is 0.001 s, and 2 / 0.001 = 2000 Hz, shown as 2.000 kHz.
    ConvSampleFreq.Text = "Avg: " & VB6.Format(2 / TotalIntTime / 1000.0#, "#0.000") & " kHz"

    'evaluate the rdclk speeds
    If DclkHigh.Text = "" Then Exit Function
    ' DCLK uses the same minus-one count encoding and the same master clock as CLK above.
    If DclkLow.Text = "" Then Exit Function
    RCLK_High = Val(DclkHigh.Text) + 1
    RCLK_Low = Val(DclkLow.Text) + 1
    If (RCLK_High + RCLK_Low) = 0 Then Exit Function
    ' Overwrites the CLK rate. Nothing below needs that value any more.
    RDCLK_Period = MasterClkPeriod / (RCLK_High + RCLK_Low)
    If RDCLK_Period = 0 Then Exit Function
    DCLKfreq.Text = VB6.Format(RDCLK_Period / 1000000.0#, "#0.000") & " MHz"
    If (RCLK_High + RCLK_Low) = 0 Then Exit Function
    DCLKduty.Text = VB6.Format(100 * RCLK_High / (RCLK_High + RCLK_Low), "#0.000") & "% high"

    'evaluate the clkcfg speeds
    If ClkCfgHigh.Text = "" Then Exit Function
    ' CLKCFG gets a frequency only. No duty cycle is shown for it.
    If ClkCfgLow.Text = "" Then Exit Function
    CLK_CGF_High = Val(ClkCfgHigh.Text) + 1
    CLK_CGF_Low = Val(ClkCfgLow.Text) + 1
    If (CLK_CGF_High + CLK_CGF_Low) = 0 Then Exit Function
    ' Example: with 20 MHz and ClkCfgHigh = ClkCfgLow = 9, the divisor is 20, which gives 1.000
    ' MHz.
    RDCLK_Period = MasterClkPeriod / (CLK_CGF_High + CLK_CGF_Low)
    If RDCLK_Period = 0 Then Exit Function
    CLKCFGfreq.Text = VB6.Format(RDCLK_Period / 1000000.0#, "#0.000") & " MHz"

    ' The wait checks and suggestions apply only when the first two NonContSel entries are
    ' selected. Other selections just reset the label colours.
    If NonContSel.SelectedIndex = 1 Or NonContSel.SelectedIndex = 0 Then
      ' Both labels first return to the default system text colour. A red warning from an earlier
      ' run is therefore cleared unless a check below raises it again.
      ConvLowWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
      ConvHighWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
      'do not allow for very long convert times
      If Val(CONVLowWait.Text) > 1551 Then ConvLowWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
      If Val(CONVHighWait.Text) > 1551 Then ConvHighWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
      'check that convert times are high enough
      If Val(CONVHighWait.Text) + Val(CONVLowWait.Text) + Val(ConvHighInt.Text) < 3320 - 268 Then
        ConvHighWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
        ConvLowWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
      End If
      Dim ConvLowTime As Double
      ' Bit7Text is the value box set by SetBitField for bit 7. Only the exact text "1" selects
      ' 1560; anything else, including an empty box, gives 1524.
      If Bit7Text.Text = "1" Then ' 2 mhz
        ConvLowTime = 1560
      Else
        ConvLowTime = 1524
      End If
      ' The labels are overwritten with suggested wait values that bring the total to 3052. If
      ' ConvHighInt is above 1382, the low wait is ConvLowTime. For example, 1400 with Bit7Text
      ' "1" gives a low wait of 1560 and a high wait of 3052 - 1400 - 1560 = 92.
      If Val(ConvHighInt.Text) > 1382 Then
        ConvLowWaitLbl.Text = VB6.Format(ConvLowTime, "0")
        ' Format without a pattern prints a plain number. This can be negative: 2000 with 1524
        ' gives 3052 - 2000 - 1524 = -472.
        ConvHighWaitLbl.Text = VB6.Format(3320 - 268 - (Val(ConvHighInt.Text)) - ConvLowTime)
      Else
        ' At or below 1382 the low wait is fixed at 1382. For example, ConvHighInt 1000 gives a
        ' high wait of 3052 - 1000 - 1382 = 670.
        ConvLowWaitLbl.Text = VB6.Format(1382, "0")
        ConvHighWaitLbl.Text = VB6.Format(3320 - 268 - (Val(ConvHighInt.Text)) - 1382)
      End If
    Else '3320/20 mhz time to fit wait times
      ' Other modes only restore the default colour. The label text keeps the last suggestion
      ' written by the branch above.
      ConvLowWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
      ConvHighWaitLbl.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
    End If 'NonContSel.ListIndex = 1 Or NonContSel.ListIndex = 0
  End Function


  ''' <summary>
  ''' Configures the controls for one register bit and returns BitNum. It returns -1 and changes
  ''' nothing for any BitNum outside 0 to 15. IsEnabled defaults to False, so a visible field is
  ''' grey and read-only unless it is explicitly enabled. Each call overwrites the field with
  ''' DefValue, replacing any value entered earlier.
  ''' </summary>
  Public Function SetBitField(ByVal BitNum As Integer, ByVal IsVisible As Boolean, Optional ByVal IsEnabled As Boolean = False, Optional ByVal BitName As String = "0", Optional ByVal DefValue As String = "0", Optional ByVal ToolTipText As String = "") As Integer
    'set the bit number
    SetBitField = -1
    ' Each of the 16 cases runs the same sequence on its own BitN controls and BitNV flag. A
    ' change to one case needs the same change in all of them.
    Select Case BitNum
      Case 15
        ' Colours are reset before the visibility branch. This clears the grey background from an
        ' earlier disabled call and any changed label colour, so only the state set by this call
        ' remains.
        Bit15Text.BackColor = System.Drawing.Color.White
        Bit15Label.ForeColor = System.Drawing.Color.Black
        ' Hiding clears the name, value and tooltip and disables the box. A later visible call
        ' must supply these again through its parameters.
        If Not IsVisible Then
          Bit15Label.Visible = False
          ' The BitNV flag records whether this bit is shown, kept in step with the controls.
          Bit15V = False
          Bit15Name.Visible = False
          Bit15Name.Text = ""
          Bit15Text.Visible = False
          Bit15Text.Text = ""
          Bit15Text.Enabled = False
          ToolTip1.SetToolTip(Bit15Name, "")
        Else
          Bit15Label.Visible = True
          Bit15V = True
          Bit15Name.Visible = True
          Bit15Text.Visible = True
          Bit15Name.Text = BitName
          ' DefValue replaces the current contents, so any value the user typed in this box is
          ' lost.
          Bit15Text.Text = DefValue
          ToolTip1.SetToolTip(Bit15Name, ToolTipText)
          If Not IsEnabled Then
            Bit15Text.Enabled = False
            ' Disabled fields are greyed here. The white reset at the top of the case undoes this
            ' on the next call.
            Bit15Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit15Text.Enabled = True
          End If
        End If
      Case 14
        Bit14Text.BackColor = System.Drawing.Color.White
        Bit14Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit14Label.Visible = False
          Bit14V = False
          Bit14Name.Visible = False
          Bit14Name.Text = ""
          Bit14Text.Visible = False
          Bit14Text.Text = ""
          Bit14Text.Enabled = False
          ToolTip1.SetToolTip(Bit14Name, "")
        Else
          Bit14Label.Visible = True
          Bit14V = True
          Bit14Name.Visible = True
          Bit14Text.Visible = True
          Bit14Name.Text = BitName
          Bit14Text.Text = DefValue
          ToolTip1.SetToolTip(Bit14Name, ToolTipText)
          If Not IsEnabled Then
            Bit14Text.Enabled = False
            Bit14Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit14Text.Enabled = True
          End If
        End If
      Case 13
        Bit13Text.BackColor = System.Drawing.Color.White
        Bit13Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit13Label.Visible = False
          Bit13V = False
          Bit13Name.Visible = False
          Bit13Name.Text = ""
          Bit13Text.Visible = False
          Bit13Text.Text = ""
          Bit13Text.Enabled = False
          ToolTip1.SetToolTip(Bit13Name, "")
        Else
          Bit13Label.Visible = True
          Bit13V = True
          Bit13Name.Visible = True
          Bit13Text.Visible = True
          Bit13Name.Text = BitName
          Bit13Text.Text = DefValue
          ToolTip1.SetToolTip(Bit13Name, ToolTipText)
          If Not IsEnabled Then
            Bit13Text.Enabled = False
            Bit13Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit13Text.Enabled = True
          End If
        End If
      Case 12
        Bit12Text.BackColor = System.Drawing.Color.White
        Bit12Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit12Label.Visible = False
          Bit12V = False
          Bit12Name.Visible = False
          Bit12Name.Text = ""
          Bit12Text.Visible = False
          Bit12Text.Text = ""
          Bit12Text.Enabled = False
          ToolTip1.SetToolTip(Bit12Name, "")
        Else
          Bit12Label.Visible = True
          Bit12V = True
          Bit12Name.Visible = True
          Bit12Text.Visible = True
          Bit12Name.Text = BitName
          Bit12Text.Text = DefValue
          ToolTip1.SetToolTip(Bit12Name, ToolTipText)
          If Not IsEnabled Then
            Bit12Text.Enabled = False
            Bit12Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit12Text.Enabled = True
          End If
        End If
      Case 11
        Bit11Text.BackColor = System.Drawing.Color.White
        Bit11Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit11Label.Visible = False
          Bit11V = False
          Bit11Name.Visible = False
          Bit11Name.Text = ""
          Bit11Text.Visible = False
          Bit11Text.Text = ""
          Bit11Text.Enabled = False
          ToolTip1.SetToolTip(Bit11Name, "")
        Else
          Bit11Label.Visible = True
          Bit11V = True
          Bit11Name.Visible = True
          Bit11Text.Visible = True
          Bit11Name.Text = BitName
          Bit11Text.Text = DefValue
          ToolTip1.SetToolTip(Bit11Name, ToolTipText)
          If Not IsEnabled Then
            Bit11Text.Enabled = False
            Bit11Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit11Text.Enabled = True
          End If
        End If
      Case 10
        Bit10Text.BackColor = System.Drawing.Color.White
        Bit10Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit10Label.Visible = False
          Bit10V = False
          Bit10Name.Visible = False
          Bit10Name.Text = ""
          Bit10Text.Visible = False
          Bit10Text.Text = ""
          Bit10Text.Enabled = False
          ToolTip1.SetToolTip(Bit10Name, "")
        Else
          Bit10Label.Visible = True
          Bit10V = True
          Bit10Name.Visible = True
          Bit10Text.Visible = True
          Bit10Name.Text = BitName
          Bit10Text.Text = DefValue
          ToolTip1.SetToolTip(Bit10Name, ToolTipText)
          If Not IsEnabled Then
            Bit10Text.Enabled = False
            Bit10Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit10Text.Enabled = True
          End If
        End If
      Case 9
        Bit9Text.BackColor = System.Drawing.Color.White
        Bit9Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit9Label.Visible = False
          Bit9V = False
          Bit9Name.Visible = False
          Bit9Name.Text = ""
          Bit9Text.Visible = False
          Bit9Text.Text = ""
          Bit9Text.Enabled = False
          ToolTip1.SetToolTip(Bit9Name, "")
        Else
          Bit9Label.Visible = True
          Bit9V = True
          Bit9Name.Visible = True
          Bit9Text.Visible = True
          Bit9Name.Text = BitName
          Bit9Text.Text = DefValue
          ToolTip1.SetToolTip(Bit9Name, ToolTipText)
          If Not IsEnabled Then
            Bit9Text.Enabled = False
            Bit9Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit9Text.Enabled = True
          End If
        End If
      Case 8
        Bit8Text.BackColor = System.Drawing.Color.White
        Bit8Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit8Label.Visible = False
          Bit8V = False
          Bit8Name.Visible = False
          Bit8Name.Text = ""
          Bit8Text.Visible = False
          Bit8Text.Text = ""
          Bit8Text.Enabled = False
          ToolTip1.SetToolTip(Bit8Name, "")
        Else
          Bit8Label.Visible = True
          Bit8V = True
          Bit8Name.Visible = True
          Bit8Text.Visible = True
          Bit8Name.Text = BitName
          Bit8Text.Text = DefValue
          ToolTip1.SetToolTip(Bit8Name, ToolTipText)
          If Not IsEnabled Then
            Bit8Text.Enabled = False
            Bit8Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit8Text.Enabled = True
          End If
        End If
      ' For bit 7, the text placed in Bit7Text also chooses between the 1560 and 1524 low wait
      ' times in EvaluateDerivedParameters.
      Case 7
        Bit7Text.BackColor = System.Drawing.Color.White
        Bit7Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit7Label.Visible = False
          Bit7V = False
          Bit7Name.Visible = False
          Bit7Name.Text = ""
          Bit7Text.Visible = False
          Bit7Text.Text = ""
          Bit7Text.Enabled = False
          ToolTip1.SetToolTip(Bit7Name, "")
        Else
          Bit7Label.Visible = True
          Bit7V = True
          Bit7Name.Visible = True
          Bit7Text.Visible = True
          Bit7Name.Text = BitName
          ' If DefValue is "1", the next evaluation uses the 1560 low wait time, and any other
          ' value uses 1524.
          Bit7Text.Text = DefValue
          ToolTip1.SetToolTip(Bit7Name, ToolTipText)
          If Not IsEnabled Then
            Bit7Text.Enabled = False
            Bit7Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit7Text.Enabled = True
          End If
        End If
      Case 6
        Bit6Text.BackColor = System.Drawing.Color.White
        Bit6Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit6Label.Visible = False
          Bit6V = False
          Bit6Name.Visible = False
          Bit6Name.Text = ""
          Bit6Text.Visible = False
          Bit6Text.Text = ""
          Bit6Text.Enabled = False
          ToolTip1.SetToolTip(Bit6Name, "")
        Else
          Bit6Label.Visible = True
          Bit6V = True
          Bit6Name.Visible = True
          Bit6Text.Visible = True
          Bit6Name.Text = BitName
          Bit6Text.Text = DefValue
          ToolTip1.SetToolTip(Bit6Name, ToolTipText)
          If Not IsEnabled Then
            Bit6Text.Enabled = False
            Bit6Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit6Text.Enabled = True
          End If
        End If
      Case 5
        Bit5Text.BackColor = System.Drawing.Color.White
        Bit5Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit5Label.Visible = False
          Bit5V = False
          Bit5Name.Visible = False
          Bit5Name.Text = ""
          Bit5Text.Visible = False
          Bit5Text.Text = ""
          Bit5Text.Enabled = False
          ToolTip1.SetToolTip(Bit5Name, "")
        Else
          Bit5Label.Visible = True
          Bit5V = True
          Bit5Name.Visible = True
          Bit5Text.Visible = True
          Bit5Name.Text = BitName
          Bit5Text.Text = DefValue
          ToolTip1.SetToolTip(Bit5Name, ToolTipText)
          If Not IsEnabled Then
            Bit5Text.Enabled = False
            Bit5Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit5Text.Enabled = True
          End If
        End If
      Case 4
        Bit4Text.BackColor = System.Drawing.Color.White
        Bit4Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit4Label.Visible = False
          Bit4V = False
          Bit4Name.Visible = False
          Bit4Name.Text = ""
          Bit4Text.Visible = False
          Bit4Text.Text = ""
          Bit4Text.Enabled = False
          ToolTip1.SetToolTip(Bit4Name, "")
        Else
          Bit4Label.Visible = True
          Bit4V = True
          Bit4Name.Visible = True
          Bit4Text.Visible = True
          Bit4Name.Text = BitName
          Bit4Text.Text = DefValue
          ToolTip1.SetToolTip(Bit4Name, ToolTipText)
          If Not IsEnabled Then
            Bit4Text.Enabled = False
            Bit4Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit4Text.Enabled = True
          End If
        End If
      Case 3
        Bit3Text.BackColor = System.Drawing.Color.White
        Bit3Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit3Label.Visible = False
          Bit3V = False
          Bit3Name.Visible = False
          Bit3Name.Text = ""
          Bit3Text.Visible = False
          Bit3Text.Text = ""
          Bit3Text.Enabled = False
          ToolTip1.SetToolTip(Bit3Name, "")
        Else
          Bit3Label.Visible = True
          Bit3V = True
          Bit3Name.Visible = True
          Bit3Text.Visible = True
          Bit3Name.Text = BitName
          Bit3Text.Text = DefValue
          ToolTip1.SetToolTip(Bit3Name, ToolTipText)
          If Not IsEnabled Then
            Bit3Text.Enabled = False
            Bit3Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit3Text.Enabled = True
          End If
        End If
      Case 2
        Bit2Text.BackColor = System.Drawing.Color.White
        Bit2Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit2Label.Visible = False
          Bit2V = False
          Bit2Name.Visible = False
          Bit2Name.Text = ""
          Bit2Text.Visible = False
          Bit2Text.Text = ""
          Bit2Text.Enabled = False
          ToolTip1.SetToolTip(Bit2Name, "")
        Else
          Bit2Label.Visible = True
          Bit2V = True
          Bit2Name.Visible = True
          Bit2Text.Visible = True
          Bit2Name.Text = BitName
          Bit2Text.Text = DefValue
          ToolTip1.SetToolTip(Bit2Name, ToolTipText)
          If Not IsEnabled Then
            Bit2Text.Enabled = False
            Bit2Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit2Text.Enabled = True
          End If
        End If
      Case 1
        Bit1Text.BackColor = System.Drawing.Color.White
        Bit1Label.ForeColor = System.Drawing.Color.Black
        If Not IsVisible Then
          Bit1Label.Visible = False
          Bit1V = False
          Bit1Name.Visible = False
          Bit1Name.Text = ""
          Bit1Text.Visible = False
          Bit1Text.Text = ""
          Bit1Text.Enabled = False
          ToolTip1.SetToolTip(Bit1Name, "")
        Else
          Bit1Label.Visible = True
          Bit1V = True
          Bit1Name.Visible = True
          Bit1Text.Visible = True
          Bit1Name.Text = BitName
          Bit1Text.Text = DefValue
          ToolTip1.SetToolTip(Bit1Name, ToolTipText)
          If Not IsEnabled Then
            Bit1Text.Enabled = False
            Bit1Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit1Text.Enabled = True
          End If
        End If
      ' Bit 0 is the last valid index. Values below it, like values above 15, go to Case Else.
      Case 0
        Bit0Text.BackColor = System.Drawing.Color.White
        Bit0Label.ForeColor = System.Drawing.Color.Black
        ' Hidden bit 0 gets empty name and value text, so code reading Bit0Text then sees "".
        If Not IsVisible Then
          Bit0Label.Visible = False
          Bit0V = False
          Bit0Name.Visible = False
          Bit0Name.Text = ""
          Bit0Text.Visible = False
          Bit0Text.Text = ""
          Bit0Text.Enabled = False
          ToolTip1.SetToolTip(Bit0Name, "")
        Else
          Bit0Label.Visible = True
          Bit0V = True
          Bit0Name.Visible = True
          Bit0Text.Visible = True
          Bit0Name.Text = BitName
          Bit0Text.Text = DefValue
          ToolTip1.SetToolTip(Bit0Name, ToolTipText)
          If Not IsEnabled Then
            Bit0Text.Enabled = False
            Bit0Text.BackColor = System.Drawing.Color.LightGray
          Else
            Bit0Text.Enabled = True
          End If
        End If
      ' Out-of-range bit numbers leave the result at -1 and touch no control or flag.
      Case Else
        Exit Function
    End Select
    ' Reached only after one of the 16 cases has run, so a return value of 0 to 15 confirms that
    ' bit was configured.
    SetBitField = BitNum
  End Function
#End Region
End Class
