''' <summary>
''' Shows a fixed table of DCIO header pins in a list box when the button is clicked. Each entry
''' pairs one pin name with the signal labels written after the "//" marker.
''' </summary>
Public Class DDCHardwareInfoForm

    ''' <summary>
    ''' Clears the list first, so a second click replaces the table instead of adding a duplicate
    ''' copy. The pins are added in ascending DCIO number, and each pin appears once.
    ''' </summary>
    Private Sub DisplayDDC232HeaderInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayDDC232HeaderInfo.Click
        ListBox1.Items.Clear()
        ListBox1.Items.Add("DCIO3,  // 114-TESTMODE3")
        ListBox1.Items.Add("DCIO4,  // 114-TESTMODE2")
        ListBox1.Items.Add("DCIO5,  // 114-TESTMODE1")
        ListBox1.Items.Add("DCIO7,  // 114-232-RESETn")
        ListBox1.Items.Add("DCIO10, // 114-ic33*")
        ListBox1.Items.Add("DCIO11, // 114-ic34*")
        ListBox1.Items.Add("DCIO13, // 114-232-DINn")
        ListBox1.Items.Add("DCIO14, // 114-232-DIN")
        ListBox1.Items.Add("DCIO17, // 114-232-DCLKn")
        ListBox1.Items.Add("DCIO18, // 114-232-DCLK")
        ListBox1.Items.Add("DCIO20, // EXTRA1")
        ListBox1.Items.Add("DCIO21, // 114-DATA_tm")
        ListBox1.Items.Add("DCIO22, // 232-IO2")
        ListBox1.Items.Add("DCIO23, // 114-CLK_tm")
        ListBox1.Items.Add("DCIO25, // 114-232-DVALIDn")
        ' Some entries carry two labels: one with the 114- prefix and one with the 232- prefix.
        ' Some also add a level note for direction or output enable, as the DCIO41 and DCIO43
        ' lines do.
        ListBox1.Items.Add("DCIO27, // 114-OUT2_tm  232-IO1 from DDC to FPGA")
        ListBox1.Items.Add("DCIO29, // 114-232-CONV")
        ListBox1.Items.Add("DCIO30, // 114-232-CONVn")
        ListBox1.Items.Add("DCIO32, // 114-LV/HV")
        ListBox1.Items.Add("DCIO33, // 114-OUT1_tm")
        ListBox1.Items.Add("DCIO35, // 114-232-DOUT")
        ListBox1.Items.Add("DCIO36, // 114-232-DOUTn")
        ListBox1.Items.Add("DCIO38, // EXTRA2")
        ListBox1.Items.Add("DCIO39, // 114-L4CH_H2")
        ListBox1.Items.Add("DCIO41, // 114-FORMAT  232-DIR for IO2.  L=Out from DDC to FPGA, H=In to DDC from FPGA")
        ListBox1.Items.Add("DCIO43, // 114-SPEED   232-OEn for IO1.  L=enabled, H=high-Z")
        ListBox1.Items.Add("DCIO45, // 114-RANGE0  232-IO1 to DDC from FPGA")
        ListBox1.Items.Add("DCIO46, // 114-RANGE1  232-CLK_CFG")
        ListBox1.Items.Add("DCIO47, // 114-RANGE2  232-DIN_CFG")
        ListBox1.Items.Add("DCIO49, // 114-232-CLK")
    End Sub

End Class
