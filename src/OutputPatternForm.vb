' Draws a timing diagram by moving line controls on the form: a convert waveform, DVALIDn markers
' and DCLK bursts, all scaled to the form width. Lengths are worked out in twips from the entry
' fields on Main_Renamed, then converted to pixels for each line endpoint. Each shape is placed
' relative to the one before it: segments chain end to start, and the DCLK bars begin a fixed wait
' after the DVALIDn markers. The layout is recomputed on load and on each Command1 click.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class OutputPatternForm
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Always returns 0; its work is moving the lines. Every length is an entered value divided by
    ''' Period, times PicturePeriod.
    ''' </summary>
    Public Function CalculatePattern()
        CalculatePattern = 0
        Dim Period As Double
        Dim ConvHigh, ConvLow, ConvHighPlus, DclkHighTotal, DclkWait As Double
        Dim PicturePeriod As Double
        Dim DclkPic As Double

        ' PicturePeriod is the drawable width in twips, the form width less 1245 twips; the
        ' convert trace starts 945 twips in.
        PicturePeriod = VB6.PixelsToTwipsX(Me.Width) - 1245

        'Draw the divider lines
        DivisorLine1.X1 = 0
        DivisorLine2.X1 = 0

        DivisorLine1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width))
        DivisorLine2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width))

        DivisorLine1.Y1 = VB6.TwipsToPixelsY(540)
        DivisorLine2.Y1 = VB6.TwipsToPixelsY(900)
        DivisorLine1.Y2 = VB6.TwipsToPixelsY(540)
        DivisorLine2.Y2 = VB6.TwipsToPixelsY(900)

        'Place all Convert positions
        ConvertHigh1.Y1 = VB6.TwipsToPixelsY(270)
        ConvertHigh1.Y2 = VB6.TwipsToPixelsY(270)
        ConvertLow2.Y1 = VB6.TwipsToPixelsY(450)
        ConvertLow2.Y2 = VB6.TwipsToPixelsY(450)
        ConvertHigh3.Y1 = VB6.TwipsToPixelsY(270)
        ConvertHigh3.Y2 = VB6.TwipsToPixelsY(270)

        'Place all DVALIDn positoins
        DVALIDn1.Y1 = VB6.TwipsToPixelsY(810)
        DVALIDn1.Y2 = VB6.TwipsToPixelsY(630)
        DVALIDn2.Y1 = VB6.TwipsToPixelsY(810)
        DVALIDn2.Y2 = VB6.TwipsToPixelsY(630)

        'Place all DCLK positoins
        DCLK1.Y1 = VB6.TwipsToPixelsY(1080)
        DCLK1.Y2 = VB6.TwipsToPixelsY(1080)
        DCLK2.Y1 = VB6.TwipsToPixelsY(1080)
        DCLK2.Y2 = VB6.TwipsToPixelsY(1080)

        'Calculate lengths of convert pulses for first two convert cycles
        Period = Val(Main_Renamed.ConvHighInt.Text) + Val(Main_Renamed.ConvLowInt.Text) + Val(Main_Renamed.ConvHighInt.Text)
        ConvHigh = (Val(Main_Renamed.ConvHighInt.Text) / Period) * PicturePeriod
        ConvHighPlus = ConvHigh
        ConvLow = (Val(Main_Renamed.ConvLowInt.Text) / Period) * PicturePeriod

        ConvertHigh1.X1 = VB6.TwipsToPixelsX(945)
        ' Each end is taken back to twips, extended and returned to pixels, so every segment
        ' starts where the previous one ends.
        ConvertHigh1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ConvertHigh1.X1) + ConvHigh)
        ConvertLow2.X1 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ConvertHigh1.X2))
        ConvertLow2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ConvertLow2.X1) + ConvLow)
        ConvertHigh3.X1 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ConvertLow2.X2))
        ConvertHigh3.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(ConvertHigh3.X1) + ConvHighPlus)
        'Calculate location of DVALDn pulses

        'This is converting the DVALIDn waveform for display.  It is not the actual DVALID pulse load.
        DVALIDn1.X1 = VB6.TwipsToPixelsX((1380 / Val(Main_Renamed.ConvHighInt.Text) * ConvHigh) + VB6.PixelsToTwipsX(ConvertHigh1.X1))
        DVALIDn1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DVALIDn1.X1))
        DVALIDn2.X1 = VB6.TwipsToPixelsX((1380 / Val(Main_Renamed.ConvLowInt.Text) * ConvLow) + VB6.PixelsToTwipsX(ConvertLow2.X1))
        DVALIDn2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DVALIDn2.X1))

        'Calculate lengths of Dclks
        Period = Period * (Val(Main_Renamed.ClkCountHigh.Text) + 1 + Val(Main_Renamed.ClkCountLow.Text) + 1)
        DclkWait = (Val(Main_Renamed.DclkWait.Text) / Period) * PicturePeriod
        DCLK1.X1 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DVALIDn1.X1) + DclkWait)
        DCLK2.X1 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DVALIDn2.X1) + DclkWait)

        ' Number from the first two characters of the selected format, plus one, times the
        ' selected channel count.
        DclkHighTotal = ((Val(Microsoft.VisualBasic.Left(VB6.GetItemString(Main_Renamed.FormatCombo, Main_Renamed.FormatCombo.SelectedIndex), 2)) + 1) * Val(VB6.GetItemString(Main_Renamed.ChannelCount, Main_Renamed.ChannelCount.SelectedIndex)))
        DclkHighTotal = DclkHighTotal * (Val(Main_Renamed.DclkHigh.Text) + 1 + Val(Main_Renamed.DclkLow.Text) + 1)
        DclkHighTotal = (DclkHighTotal / Period) * PicturePeriod

        DclkPic = DclkHighTotal
        DCLK1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DCLK1.X1) + DclkHighTotal)
        ' Both bursts get the same length.
        DCLK2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(DCLK2.X1) + DclkPic)

    End Function

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        CalculatePattern()
	End Sub
	
	''' <summary>
	''' Running here places the lines before the form first shows.
	''' </summary>
	Private Sub OutputPatternForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		CalculatePattern()
	End Sub
End Class
