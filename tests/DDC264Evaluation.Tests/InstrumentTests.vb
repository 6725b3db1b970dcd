Imports DDC264_Evaluation
Imports Microsoft.VisualBasic.PowerPacks

''' <summary>
''' The GPIB jobs: the Instruments form's groups and the main window's Calvirel frame, on the
''' simulated bus, where the meter's input is wired to Calvirel #1.
''' </summary>
Public Class InstrumentTests

    ''' <summary>Opens the Instruments form from its menu item.</summary>
    Private Shared Function Open() As Instruments
        ' The form is opened through the main window's menu handler, and the default Instruments
        ' instance is then read, so the test holds the same form object that handler acted on.
        Ui.Fire(Ui.Main, "InstrumentsToolStripMenuItem_Click")
        Return Ui.Run(Function() Global.DDC264_Evaluation.My.MyProject.Forms.Instruments)
    End Function

    ''' <summary>
    ''' Colours are compared as ARGB integers because Color equality also compares names, so a
    ''' colour read back from the screen would not equal the named Color.Lime. In these tests Lime
    ''' marks an initialized instrument and Red one that is local or not yet initialized.
    ''' </summary>
    Private Shared ReadOnly Lime As Integer = Color.Lime.ToArgb(), Red As Integer = Color.Red.ToArgb()

    ''' <summary>The colour seen at the middle of a lamp.</summary>
    Private Shared Function Lamp(ByVal Container As ShapeContainer, ByVal Oval As OvalShape) As Integer
        ' Samples the point at the centre of the oval: its Location plus half its size, using
        ' integer division. An oval at (10,20) sized 25x15 is read at (22,27).
        Return Ui.Seen(Container, Oval.Location + New Size(Oval.Size.Width \ 2, Oval.Size.Height \ 2)).ToArgb()
    End Function

    Private Shared Function Number(ByVal Box As TextBox) As Double
        ' Val reads the leading number and stops at any trailing text, so "2.5 V" gives 2.5. An
        ' empty box gives 0.
        Return Ui.Run(Function() Val(Box.Text))
    End Function

    <Fact>
    Public Sub CalvirelsLightTheirLampsAndTheMeterReadsWhatNumberOneSets()
        Dim f = Open()
        Try
            ' Each instrument group in this test follows the same lamp cycle: red before
            ' Initialize, lime after it, and red again after Local.
            Assert.Equal(Red, Lamp(f.ShapeContainer1, f.Calvirel01Oval))
            Assert.Empty(Ui.Click(f.Calvirel01Initialize))
            Assert.Equal(Lime, Lamp(f.ShapeContainer1, f.Calvirel01Oval))
            ' The 2.5 that the meter is expected to read further down comes from this setting on
            ' Calvirel #1.
            Ui.Run(Sub() f.Calvirel01Vtext.Text = "2.5")
            Assert.Empty(Ui.Click(f.Calvirel01SetV))

            Ui.Click(f.HP3458A01Initialize)
            Assert.Equal(Lime, Lamp(f.ShapeContainer3, f.HP3458A01Oval))
            ' The meter reads the Calvirel #1 voltage with the voltage function selected. After
            ' switching to current and measuring again it must read 0, so the box shows a fresh
            ' reading for the selected function rather than the last value.
            Ui.Click(f.HP3458A01SelectVoltage)
            Ui.Click(f.HP3458A01Measure)
            Assert.Equal(2.5, Number(f.HP3458A01MeasureText))
            Ui.Click(f.HP3458A01SelectCurrent)
            Ui.Click(f.HP3458A01Measure)
            Assert.Equal(0, Number(f.HP3458A01MeasureText))

            Ui.Click(f.Calvirel02Initialize)
            Assert.Equal(Lime, Lamp(f.ShapeContainer2, f.Calvirel02Oval))
            ' The meter follows only Calvirel #1, so for Calvirel #2 the check is just that SetV
            ' succeeds and leaves the typed "-3.2" unchanged in its box.
            Ui.Run(Sub() f.Calvirel02Vtext.Text = "-3.2")
            Assert.Empty(Ui.Click(f.Calvirel02SetV))
            Assert.Equal("-3.2", Ui.Run(Function() f.Calvirel02Vtext.Text))

            ' All three instruments are released before any lamp is checked, so each lamp must
            ' turn red on its own Local click, whatever the click order.
            For Each local In {f.Calvirel01Local, f.Calvirel02Local, f.HP3458A01Local}
                Ui.Click(local)
            Next
            Assert.Equal(Red, Lamp(f.ShapeContainer1, f.Calvirel01Oval))
            Assert.Equal(Red, Lamp(f.ShapeContainer2, f.Calvirel02Oval))
            Assert.Equal(Red, Lamp(f.ShapeContainer3, f.HP3458A01Oval))
        Finally
            ' Closing in Finally runs even when an assertion fails, so the next test that opens
            ' the form gets a new default instance.
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SupplyOneMeasuresWhatSetAllSentAndZeroWithItsOutputsOff()
        Dim f = Open()
        ' The arrays are parallel: index i of sets, meas and values is the same output and
        ' quantity, ordered p6, p25, n25 voltages and then the same three currents. Reordering one
        ' array without the others breaks the element-by-element comparisons.
        Dim sets = {f.HPE3631A01Setp6Vtext, f.HPE3631A01Setp25Vtext, f.HPE3631A01Setn25Vtext, f.HPE3631A01Setp6Itext, f.HPE3631A01Setp25Itext, f.HPE3631A01Setn25Itext}
        Dim meas = {f.HPE3631A01Measp6Vtext, f.HPE3631A01Measp25Vtext, f.HPE3631A01Measn25Vtext, f.HPE3631A01Measp6Itext, f.HPE3631A01Measp25Itext, f.HPE3631A01Measn25Itext}
        Dim values = {5.0, 12.5, -12.0, 1.5, 0.5, 0.25}
        Try
            Assert.Empty(Ui.Click(f.HPE3631A01Initialize))
            Assert.Equal(Lime, Lamp(f.ShapeContainer4, f.HPE3631A01Oval))
            ' All six boxes are filled before SetAllPSsettings is pressed, so every value reaches
            ' the supply in that one press and not through the per-output buttons.
            Ui.Run(Sub()
                       For i = 0 To 5
                           sets(i).Text = CStr(values(i))
                       Next
                   End Sub)
            Ui.Click(f.SetAllPSsettings)
            Ui.Click(f.HPE3631A01MeasAll)
            ' The comparison is exact and element by element, so each reading must come back as
            ' exactly the value sent, for example 12.5 and -12.0.
            Assert.Equal(values, meas.Select(AddressOf Number))

            ' A voltage button sends its box alone and keeps the current limit already set.
            Ui.Run(Sub() f.HPE3631A01Setp6Vtext.Text = "3.3")
            Ui.Click(f.HPE3631A01Setp6V)
            ' The p6 current box is set to "0" but never sent. The 1.5 expected later therefore
            ' proves that the limit from Set All is still in force.
            Ui.Run(Sub() f.HPE3631A01Setp6Itext.Text = "0")
            Ui.Click(f.HPE3631A01OutputsOff)
            Ui.Click(f.HPE3631A01MeasAll)
            ' With outputs off, all six readings must be 0, currents as well as voltages.
            Assert.All(meas.Select(AddressOf Number), Sub(v) Assert.Equal(0, v))
            Ui.Click(f.HPE3631A01OutputsOn)
            Ui.Click(f.HPE3631A01MeasAll)
            ' After outputs are turned back on, the p6 output shows the 3.3 sent by its own button
            ' together with the 1.5 current kept from Set All.
            Assert.Equal(3.3, Number(f.HPE3631A01Measp6Vtext))
            Assert.Equal(1.5, Number(f.HPE3631A01Measp6Itext))

            Ui.Click(f.GetAllPSsettings)
            ' Get All overwrites the set boxes with what the supply holds, so the p6 current box
            ' returns to 1.5 although "0" was typed into it.
            Assert.Equal({3.3, 12.5, -12.0, 1.5, 0.5, 0.25}, sets.Select(AddressOf Number))

            Ui.Click(f.HPE3631A01Local)
            ' Local releases supply one and turns its lamp red again.
            Assert.Equal(Red, Lamp(f.ShapeContainer4, f.HPE3631A01Oval))
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SupplyTwoMeasuresWhatItsButtonsSetAndReadsItsSettingsBack()
        Dim f = Open()
        Dim buttons = {f.HPE3631A02Setp6V, f.HPE3631A02Setp25V, f.HPE3631A02Setn25V, f.HPE3631A02Setp6I, f.HPE3631A02Setp25I, f.HPE3631A02Setn25I}
        Dim sets = {f.HPE3631A02Setp6Vtext, f.HPE3631A02Setp25Vtext, f.HPE3631A02Setn25Vtext, f.HPE3631A02Setp6Itext, f.HPE3631A02Setp25Itext, f.HPE3631A02Setn25Itext}
        Dim meas = {f.HPE3631A02Measp6Vtext, f.HPE3631A02Measp25Vtext, f.HPE3631A02Measn25Vtext, f.HPE3631A02Measp6Itext, f.HPE3631A02Measp25Itext, f.HPE3631A02Measn25Itext}
        Dim values = {2.5, 15.0, -5.0, 2.0, 0.75, 0.125}
        Try
            Assert.Empty(Ui.Click(f.HPE3631A02Initialize))
            Assert.Equal(Lime, Lamp(f.ShapeContainer6, f.HPE3631A02Oval))
            ' Here each value is typed and its own button is pressed in turn, so each of the six
            ' single-setting buttons is exercised instead of Set All.
            For i = 0 To 5
                Ui.Run(Sub() sets(i).Text = CStr(values(i)))
                Ui.Click(buttons(i))
            Next
            Ui.Click(f.HPE3631A02MeasAll)
            Assert.Equal(values, meas.Select(AddressOf Number))
            Ui.Click(f.HPE3631A02OutputsOff)
            Ui.Click(f.HPE3631A02MeasAll)
            ' With outputs off, the p25 voltage reading drops to 0. Outputs are switched back on
            ' next, because the Set All round trip below needs them on.
            Assert.Equal(0, Number(f.HPE3631A02Measp25Vtext))
            Ui.Click(f.HPE3631A02OutputsOn)

            Ui.Run(Sub() f.HPE3631A02Setp25Vtext.Text = "20")
            Ui.Click(f.SetAllPSsettings2)
            ' The box is cleared after Set All sends 20, so only Get All reading the supply back
            ' can put 20 into it. This shows the value was stored by the supply and not just left
            ' in the box.
            Ui.Run(Sub() f.HPE3631A02Setp25Vtext.Text = "0")
            Ui.Click(f.GetAllPSsettings2)
            Assert.Equal({2.5, 20.0, -5.0, 2.0, 0.75, 0.125}, sets.Select(AddressOf Number))

            Ui.Click(f.HPE3631A02Local)
            ' Local releases supply two and turns its lamp red again.
            Assert.Equal(Red, Lamp(f.ShapeContainer6, f.HPE3631A02Oval))
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub FunctionGeneratorTakesTheWaveformAndGoesLocal()
        Dim f = Open()
        Try
            Assert.Empty(Ui.Click(f.HP33120AInitialize))
            Assert.Equal(Lime, Lamp(f.ShapeContainer5, f.HP33120A01Oval))
            Ui.Run(Sub()
                       f.SquareRadio.Checked = True
                       f.FreqText.Text = "2500"
                       f.AmplText.Text = "1.5"
                       f.OfstText.Text = "-0.25"
                   End Sub)
            Assert.Empty(Ui.Click(f.HP33120ASet))
            ' After Set, the generator object must hold the typed frequency, amplitude and offset:
            ' 2500, 1.5 and -0.25.
            Assert.Equal({2500, 1.5, -0.25}, {GPIBf.HP33120A01Obj.Frequency, GPIBf.HP33120A01Obj.Amplitude, GPIBf.HP33120A01Obj.Offset})
            Ui.Click(f.HP33120ALocal)
            ' Local releases the generator and turns its lamp red again.
            Assert.Equal(Red, Lamp(f.ShapeContainer5, f.HP33120A01Oval))
        Finally
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowCalvirelFrameDrivesCalvirelOne()
        ' The main window's Calvirel voltage text is saved so that Finally can put it back for
        ' later tests.
        Dim before = Ui.Run(Function() Ui.Main.CalvirelVoltageText.Text)
        Try
            Ui.Fire(Ui.Main, "InitializeCalvirel_Click")
            Dim f = Ui.Run(Function() Global.DDC264_Evaluation.My.MyProject.Forms.Instruments)
            ' The main window's Initialize handler acts on Calvirel #1 of the Instruments form, so
            ' that form's lamp turns lime without its own button being pressed.
            Assert.Equal(Lime, Lamp(f.ShapeContainer1, f.Calvirel01Oval))
            Ui.Run(Sub() Ui.Main.CalvirelVoltageText.Text = "1.25")
            Assert.Empty(Ui.Fire(Ui.Main, "SetVCalvirel_Click"))
            ' The voltage typed in the main window frame must appear in the Instruments form's
            ' Calvirel01Vtext box. The meter then reads that same 1.25 from Calvirel #1.
            Assert.Equal("1.25", Ui.Run(Function() f.Calvirel01Vtext.Text))
            Ui.Click(f.HP3458A01Initialize)
            Ui.Click(f.HP3458A01SelectVoltage)
            Ui.Click(f.HP3458A01Measure)
            Assert.Equal(1.25, Number(f.HP3458A01MeasureText))
            Ui.Click(f.HP3458A01Local)
            ' The meter is released with its own button, but Calvirel #1 is released through the
            ' main window's Local handler, and its lamp on the Instruments form must turn red.
            Ui.Fire(Ui.Main, "LocalCalvirel_Click")
            Assert.Equal(Red, Lamp(f.ShapeContainer1, f.Calvirel01Oval))
        Finally
            Ui.Run(Sub()
                       Ui.Main.CalvirelVoltageText.Text = before
                       ' The form is closed through the default instance because f is declared
                       ' inside Try and is out of scope in Finally.
                       Global.DDC264_Evaluation.My.MyProject.Forms.Instruments.Close()
                   End Sub)
        End Try
    End Sub
End Class
