#Region "Imports"

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility.VB6


#End Region

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form


#Region "Functions"

#Region "Tool Strip Functions"
#Region "Daughter Card Tool Strip"

    ''' <summary>
    ''' Configures the board for the card named in DaughterCardCombo: the sixteen configuration bit
    ''' labels, the ChannelCount item, the card ID sent to the board and the DDC232C_output_sel box.
    ''' The steps run one after another, and a failed step never stops the later ones. A failure
    ''' shows up only as a red label. This function sets labels red but never back to another
    ''' colour.
    ''' </summary>
    Function DisplayAppropriateFeatures()
        ' The result stays 0 on every path, including the early exit, so a caller cannot tell from
        ' it whether any step failed.
        DisplayAppropriateFeatures = 0
        If FirstLoad = False Then Exit Function 'If the first load has not occured, it is the startup configuration so do not overwrite stored values

        ' The selected item's text drives the Select Case, so each Case string must match the
        ' combo item text exactly as written, spacing and brackets included. Text that matches no
        ' Case falls through with no Case Else and changes nothing.
        Dim SavedDaughterCard As String = Support.GetItemString(DaughterCardCombo, DaughterCardCombo.SelectedIndex)


        ' Every card case sets all sixteen bits, 15 down to 0, so no label or value from the
        ' previously chosen card survives a change of card. A new case must cover all sixteen bits
        ' too.
        Select Case SavedDaughterCard

            ' Nothing is cleared here, so the previous card's bit labels, channel count, card ID
            ' and checkbox state all stay in place.
            Case "No Card"
                'Do nothing

            Case "DDC216 (revB die) TQFP Daughter Card (Internal)"


#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 0, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' SetBitField reports success by returning the bit number it was given, so the
                ' number in each comparison must equal the first argument. When a call is copied
                ' for another bit, the bit number, the compared number and the label all have to
                ' change together.
                If SetBitField(14, 0, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 0, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 0, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "CLK2X", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "1'b0", "0", "1'b0") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' SelectedIndex picks an item position, not a count. It must stay below the number
                ' of items in ChannelCount or Windows Forms throws ArgumentOutOfRangeException,
                ' and a change of index raises SelectedIndexChanged. The bit fields and card ID of
                ' this case match the DDC232 Full Grade (revB die) case, and only this index
                ' differs: 4 here, 5 there.
                ChannelCount.SelectedIndex = 4 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                ' SendDesiredDaughterCardID signals success with 0, unlike SetBitField, which
                ' returns its bit number. Every DDC216 and DDC232 card sends "DDC232" and every
                ' DDC264 card sends "DDC264". These are the only two IDs this function sends.
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                ' DDC232C_output_sel is shown only for the two revE/2322 die cards. Everywhere
                ' else it is hidden and disabled but still given a state: Unchecked for DDC216 and
                ' DDC232 cards, Checked for DDC264 cards. Code reading CheckState sees that value
                ' even while the user cannot see or change the box.
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                ' Assigning CheckState raises CheckStateChanged only when the value actually
                ' changes.
                DDC232C_output_sel.CheckState = CheckState.Unchecked


            Case "DDC232-1 Daughter Card"
#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 0, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 0, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 0, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 0, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                ' Bits 11 to 9 pass False as the third argument here. In the "DDC232 Full Grade
                ' Daughter Card" case they pass True, and that is the only difference between the
                ' two cases.
                If SetBitField(11, 1, False, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, False, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, False, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, False, "0", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, False, "0", "0") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, False, "0", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, False, "0", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, False, "0", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC232 Full Grade (revB die) Daughter Card (Internal)"
#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 0, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 0, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 0, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 0, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "CLK2X", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "1'b0", "0", "1'b0") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC232 Full Grade Daughter Card"
#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 0, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 0, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 0, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 0, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, False, "0", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, False, "0", "0") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, False, "0", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, False, "0", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, False, "0", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC216 (revE/2322 die) TQFP Daughter Card (Internal)"

#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 1, True, "Half_Ch", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, True, "HDR", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, True, "CFG_SPARE", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, True, "NONC", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "CLK2X", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "Slew", "1") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' The bit fields, card ID and checkbox handling of this case match the DDC232 Full
                ' Grade (revE/2322 die) case. Only this index differs: 4 here, 5 there.
                ChannelCount.SelectedIndex = 4 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                ' This is one of only two cases that show and enable the box. It starts unchecked
                ' and is then left to the user.
                DDC232C_output_sel.Visible = True
                DDC232C_output_sel.Enabled = True
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC232-2 Daughter Card"

#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 1, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                ' Bits 11 to 9 pass False as the third argument here. In the "DDC232 Full Grade
                ' Daughter Card (2)" case they pass True, and that is the only difference between
                ' the two cases.
                If SetBitField(11, 1, False, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, False, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, False, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, False, "0", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "Slew", "1") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, False, "0", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, False, "0", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, False, "0", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Unchecked


            Case "DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)"

#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 1, True, "Half_Ch", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, True, "HDR", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, True, "CFG_SPARE", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, True, "NONC", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "CLK2X", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "Slew", "1") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = True
                DDC232C_output_sel.Enabled = True
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC232 Full Grade Daughter Card (2)"

#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 1, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, False, "0", "0") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed

                If SetBitField(11, 1, True, "Range[2]", "1") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "Pwr/Spd", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 6kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "CLK4X", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, False, "0", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "Slew", "1") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, False, "0", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, False, "0", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, False, "0", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test", "0", "When Test Mode is used, the inputs (IN1 through IN32) are disconnected from the DDC232" + vbLf + _
                               "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                               "of the current supplied to the inputs." + vbLf + _
                               "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                               "0 = TEST mode off (default)." + vbLf + _
                               "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC232") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Unchecked

            Case "DDC264 Single Die TQFP Daughter Card (Internal)" 'Same as DDC264EVM-X
                '"Format" in the firmware is used as integration Time Full scale in the GUI
                '"SPEED" in the firmware is used as Readback clock frequency in the GUI

#Region "Set Bit Fields"
                ' The same field name sits at different bit positions on different cards. Here HDR
                ' is bit 6 and NONC is bit 5, while the revE/2322 die cases put HDR at bit 14 and
                ' NONC at bit 12. Lines cannot be moved between cases by field name without
                ' renumbering them.
                If SetBitField(15, 1, True, "HALF_CH", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, True, "Rd_Mode", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, True, "CLKDIV[1]", "0", "The CLKDIV input enables an internal divider on the system clock." + vbLf + _
                               "When CLKDIV=0 (default), the system clock is not divided down." + vbLf + _
                               "When CLKDIV=1, the system clock is divided by 4.") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, True, "CLKDIV[0]", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(11, 1, True, "Range[2]", "0") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' Worked example: the defaults give Range[2] = 0, Range[1] = 1 and Range[0] = 1.
                ' Bits 10:9 therefore read 11, which the help text maps to Range 3, 150pC.
                If SetBitField(10, 1, True, "Range[1]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' The DDC264 cases give 5kSPS for a 1 in bit 7, where the DDC216 and DDC232 cases
                ' give 6kSPS for Pwr/Spd. The help text belongs to the card, not to the bit
                ' number.
                If SetBitField(7, 1, True, "SPEED", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 5kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "HDR", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "NONC", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "SLEW", "0", "This bit enables the slew rate adjustable drivers for DOUT and /DVALID." + vbLf + _
                               "This configuration can help to minimize noise as a result of data readback" + vbLf + _
                               "at the expense of maximum readback speed." + vbLf + _
                               "0 = Slew rate off (default)" + vbLf + _
                               "1 = Slew rate enabled") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN64) are disconnected from the DDC264" + vbLf + _
                 "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                 "of the current supplied to the inputs." + vbLf + _
                 "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                 "0 = TEST mode off (default)." + vbLf + _
                 "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ChannelCount.SelectedIndex = 5 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC264") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                ' The box is Checked although it is hidden and disabled, so on DDC264 cards it
                ' stays set and the user has no way to clear it.
                DDC232C_output_sel.CheckState = CheckState.Checked
            ' This Case string spells "(internal)" in lower case, unlike the other internal cards.
            ' It must still match the combo item text exactly as written.
            Case "DDC264 Daughter Card (internal)"
                '"Format" in the firmware is used as integration Time Full scale in the GUI
                '"SPEED" in the firmware is used as Readback clock frequency in the GUI

#Region "Set Bit Fields"
                If SetBitField(15, 1, True, "HALF_CH", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, True, "Rd_Mode", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(13, 1, True, "CLKDIV[1]", "0", "The CLKDIV input enables an internal divider on the system clock." + vbLf + _
                               "When CLKDIV=0 (default), the system clock is not divided down." + vbLf + _
                               "When CLKDIV=1, the system clock is divided by 4.") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, True, "CLKDIV[0]", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(11, 1, True, "Range[2]", "0") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(10, 1, True, "Range[1]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "SPEED", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 5kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, True, "HDR", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, True, "NONC", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "SLEW", "0", "This bit enables the slew rate adjustable drivers for DOUT and /DVALID." + vbLf + _
                               "This configuration can help to minimize noise as a result of data readback" + vbLf + _
                               "at the expense of maximum readback speed." + vbLf + _
                               "0 = Slew rate off (default)" + vbLf + _
                               "1 = Slew rate enabled") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, True, "die_sel", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, True, "Test[2]", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, True, "Test[1]", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "Test[0]", "0", "When Test Mode is used, the inputs (IN1 through IN64) are disconnected from the DDC264" + vbLf + _
                 "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                 "of the current supplied to the inputs." + vbLf + _
                 "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                 "0 = TEST mode off (default)." + vbLf + _
                 "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' This case sends the same bit fields, card ID and checkbox state as the "DDC264
                ' Single Die TQFP Daughter Card (Internal)" case. Only this index differs: 6 here,
                ' 5 there.
                ChannelCount.SelectedIndex = 6 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC264") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Checked


            Case "DDC264 Daughter Card"

#Region "Set Bit Fields"
                'This sub updates the configuration register fields so that they always accurately represent the system state
                If SetBitField(15, 1, False, "0", "0") <> 15 Then Bit15Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(14, 1, False, "0", "0") <> 14 Then Bit14Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' On this card CLKDIV is the single bit 13 and bit 12 is a plain 0. The two
                ' internal DDC264 cases split the divider into CLKDIV[1] and CLKDIV[0] across bits
                ' 13 and 12.
                If SetBitField(13, 1, True, "CLKDIV", "0", "The CLKDIV input enables an internal divider on the system clock." + vbLf + _
                               "When CLKDIV=0 (default), the system clock is not divided down." + vbLf + _
                               "When CLKDIV=1, the system clock is divided by 4.") <> 13 Then Bit13Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(12, 1, False, "0", "0") <> 12 Then Bit12Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(11, 1, False, "0", "0") <> 11 Then Bit11Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' Bit 11 is not a Range field on this card, so the range rests on bits 10:9 alone.
                ' Both default to 1, which the help text maps to Range 3, 150pC.
                If SetBitField(10, 1, True, "Range[1]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 10 Then Bit10Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(9, 1, True, "Range[0]", "1", "Bits 10:9 = Range[1:0] (full scale range)." + vbLf + _
                               "00 = Range 0, 12.5pC." + vbLf + _
                               "01 = Range 1, 50pC." + vbLf + _
                               "10 = Range 2, 100pC." + vbLf + _
                               "11 = Range 3, 150pC.") <> 9 Then Bit9Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(8, 1, True, "Format", "1", "Format selects how many bits are used in the data output word." + vbLf + _
                               "1 = 20-bit output (default)." + vbLf + _
                               "0 = 16-bit output.") <> 8 Then Bit8Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(7, 1, True, "SPEED", "0", "This bit determines the maximum data rate." + vbLf + _
                               "0 = 3kSPS (default)." + vbLf + _
                               "1 = 5kSPS.") <> 7 Then Bit7Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(6, 1, False, "0", "0") <> 6 Then Bit6Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(5, 1, False, "0", "0") <> 5 Then Bit5Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(4, 1, True, "SLEW", "0", "This bit enables the slew rate adjustable drivers for DOUT and /DVALID." + vbLf + _
                               "This configuration can help to minimize noise as a result of data readback" + vbLf + _
                               "at the expense of maximum readback speed." + vbLf + _
                               "0 = Slew rate off (default)" + vbLf + _
                               "1 = Slew rate enabled") <> 4 Then Bit4Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(3, 1, False, "0", "0") <> 3 Then Bit3Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(2, 1, False, "0", "0") <> 2 Then Bit2Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(1, 1, False, "0", "0") <> 1 Then Bit1Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                If SetBitField(0, 1, True, "TEST", "0", "When Test Mode is used, the inputs (IN1 through IN64) are disconnected from the DDC264" + vbLf + _
                 "integrators to enable the user to measure a zero input signal regardless" + vbLf + _
                 "of the current supplied to the inputs." + vbLf + _
                 "The test mode works with both the continuous and non-continuous modes." + vbLf + _
                 "0 = TEST mode off (default)." + vbLf + _
                 "1 = TEST mode on.") <> 0 Then Bit0Label.ForeColor = System.Drawing.Color.Red 'If SetBitField failed
                ' Index 8 is the highest used in this function, so ChannelCount needs at least
                ' nine items for this card to be selected without an exception.
                ChannelCount.SelectedIndex = 8 'Set the DDC channel count to eight to reflect the real number of DDC232 available channels
#End Region
                If SendDesiredDaughterCardID("DDC264") <> 0 Then DaughterCardSelectLabel.ForeColor = System.Drawing.Color.Red 'If SendDesiredDaughterCardID failed
                DDC232C_output_sel.Visible = False
                DDC232C_output_sel.Enabled = False
                DDC232C_output_sel.CheckState = CheckState.Checked

        End Select

    End Function


#End Region
#End Region




#End Region
End Class
