' Click handlers on the Instruments form that drive bench instruments over GPIB: two Calvirel
' units, an HP3458A meter, two HPE3631A supplies and an HP33120A generator. Each handler picks a
' unit by a hard-coded index of 1 or 2 and passes it to the matching helper together with values
' parsed from the form's text boxes. Initialize handlers read the shared board number plus that
' instrument's device address, then turn its oval lime on success. Local handlers turn it red.
' Reads of HPE3631A01Obj or HPE3631A02Obj happen only after the call that fills them returns a
' non-negative value. Option Strict Off lets helper results be assigned straight to Text
' properties without explicit conversion.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Instruments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a return value of exactly 2 counts as ready here. Any other value, including 0, turns
    ''' the indicator red, while the other initialize handlers leave the colour alone on failure.
    ''' </summary>
    Sub Calvirel02Initialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel02Initialize.Click
        Dim ReturnValue As Integer
        Dim CalvirelChNum As Integer
        Dim BoardNum, BoardAddr As Integer
        
        ' Val reads only the leading numeric part of the text, and Int rounds toward negative
        ' infinity. For example, "3.7" gives 3, "-1.5" gives -2, and "abc" or an empty box gives
        ' 0, which is then passed on as a real address.
        BoardNum = Int(Val(GPIBBoardAddressText.Text))
        CalvirelChNum = Int(Val(Calvirel02GPIBaddr.Text))
        ' Every initialize handler in this form passes 0 as the board address. Only the board
        ' number and device address come from the text boxes.
        BoardAddr = 0
        ' The leading 2 selects the second Calvirel unit. The same number appears in the ready
        ' test below, but the two are separate literals.
        ReturnValue = GPIBf.CalvirelInitialize(2, BoardNum, CalvirelChNum, BoardAddr)
        If ReturnValue = 2 Then ' Test for device ready
            Calvirel02Oval.FillColor = System.Drawing.Color.Lime
        Else
            Calvirel02Oval.FillColor = System.Drawing.Color.Red
        End If


    End Sub

    ''' <summary>
    ''' The indicator turns red only when CalvirelLocal returns zero or more. A negative result
    ''' leaves the colour as it was.
    ''' </summary>
    Sub Calvirel01Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel01Local.Click
        Dim ReturnValue As Integer
        ReturnValue = GPIBf.CalvirelLocal(1)
        If ReturnValue >= 0 Then Calvirel01Oval.FillColor = System.Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Same as the unit 1 handler: a result of zero or more turns the oval red, and a negative
    ''' result leaves the colour unchanged.
    ''' </summary>
    Sub Calvirel02Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel02Local.Click
        Dim ReturnValue As Integer
        ReturnValue = GPIBf.CalvirelLocal(2)
        If ReturnValue >= 0 Then Calvirel02Oval.FillColor = System.Drawing.Color.Red
    End Sub

    Sub Calvirel01SetV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel01SetV.Click
        Dim setV As Double
        ' The value round-trips through text: Val parses it, Format keeps between one and five
        ' decimals, and Val parses the result again. For example, "1.2345678" becomes "1.23457"
        ' and then 1.23457, while "abc" becomes 0, then "0.0", then 0.
        setV = Val(VB6.Format(Val(Calvirel01Vtext.Text), "##0.0####"))

        ' The box is overwritten with whatever CalvirelSetV returns, so afterwards it shows that
        ' value rather than what was typed.
        Calvirel01Vtext.Text = CalvirelSetV(1, setV)

    End Sub

    Sub Calvirel02SetV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel02SetV.Click
        Dim setV As Double
        ' Same rounding as unit 1. The box is then overwritten with what CalvirelSetV returns for
        ' unit 2.
        setV = Val(VB6.Format(Val(Calvirel02Vtext.Text), "##0.0####"))

        Calvirel02Vtext.Text = CalvirelSetV(2, setV)

    End Sub

    Sub HP3458A01Initialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP3458A01Initialize.Click
        Dim BoardNum, BoardAddr, DeviceNum As Integer

        BoardNum = Int(Val(GPIBBoardAddressText.Text))
        DeviceNum = Int(Val(HP3458A01GPIBaddr.Text))
        BoardAddr = 0

        ' A negative result leaves the oval at its previous colour. Zero or any positive value
        ' counts as success.
        If HP3458AInitialize(1, BoardNum, DeviceNum, BoardAddr) >= 0 Then
            HP3458A01Oval.FillColor = System.Drawing.Color.Lime
        End If
    End Sub

    Sub HP3458A01Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP3458A01Local.Click

        ' The oval turns red only on a non-negative result. A failed call leaves it as it was.
        If HP3458ALocal(1) >= 0 Then HP3458A01Oval.FillColor = System.Drawing.Color.Red

    End Sub

    Sub HP3458A01SelectCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP3458A01SelectCurrent.Click
        ' Asks meter 1 to switch to its DC current function. The next handler does the same for DC
        ' voltage.
        If HP3458ASelectParm(1, HP3458A_select.DCI) = HP3458A_select.DCI Then
        End If
    End Sub

    Sub HP3458A01SelectVoltage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP3458A01SelectVoltage.Click
        If HP3458ASelectParm(1, HP3458A_select.DCV) = HP3458A_select.DCV Then
        End If
    End Sub

    Sub HP3458A01Measure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP3458A01Measure.Click
        ' Whatever HP3458AMeasure returns is written straight into the box, with no check for a
        ' failure value.
        HP3458A01MeasureText.Text = HP3458AMeasure(1)

    End Sub

    Sub HPE3631A01Initialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Initialize.Click
        Dim BoardNum, BoardAddr, DeviceNum As Integer

        BoardNum = Int(Val(GPIBBoardAddressText.Text))
        DeviceNum = Int(Val(HPE3631A01GPIBaddr.Text))
        BoardAddr = 0
        ' The same pattern applies to both supplies and the generator: a negative result leaves
        ' the handler before the oval turns lime.
        If HPE3631AInitialize(1, BoardNum, DeviceNum, BoardAddr) < 0 Then
            Exit Sub
        End If
        HPE3631A01Oval.FillColor = System.Drawing.Color.Lime

    End Sub

    Sub HPE3631A01Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Local.Click
        ' A negative result exits before the oval changes, so red appears only when going to local
        ' succeeds.
        If HPE3631ALocal(1) < 0 Then
            Exit Sub
        End If
        HPE3631A01Oval.FillColor = System.Drawing.Color.Red
    End Sub

    Sub HPE3631A01Setp6V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setp6V.Click
        ' The second argument picks the output (6, 25 or -25). Voltage handlers pass their box's
        ' value with -99.0 as the current argument, and current handlers pass the two the other
        ' way round. The Exit Sub on success and the fall-through on failure both just end the
        ' handler.
        If HPE3631ASetIV(1, 6, Val(HPE3631A01Setp6Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01Setp6I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setp6I.Click
        If HPE3631ASetIV(1, 6, -99.0#, Val(HPE3631A01Setp6Itext.Text)) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01Setp25V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setp25V.Click
        If HPE3631ASetIV(1, 25, Val(HPE3631A01Setp25Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01Setp25I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setp25I.Click
        If HPE3631ASetIV(1, 25, -99.0#, Val(HPE3631A01Setp25Itext.Text)) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01Setn25V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setn25V.Click
        If HPE3631ASetIV(1, -25, Val(HPE3631A01Setn25Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01Setn25I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01Setn25I.Click
        If HPE3631ASetIV(1, -25, -99.0#, Val(HPE3631A01Setn25Itext.Text)) >= 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A01MeasAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01MeasAll.Click
        ' HPE3631AMeasIV fills the measured fields of HPE3631A01Obj, which are shown only when it
        ' returns zero or more. Str puts a leading space before non-negative numbers, so 5.1
        ' appears as " 5.1".
        If HPE3631AMeasIV(1) >= 0.0# Then
            HPE3631A01Measp6Vtext.Text = Str(HPE3631A01Obj.p6Vmeas)
            HPE3631A01Measp25Vtext.Text = Str(HPE3631A01Obj.p25Vmeas)
            HPE3631A01Measn25Vtext.Text = Str(HPE3631A01Obj.n25Vmeas)
            HPE3631A01Measp6Itext.Text = Str(HPE3631A01Obj.p6VImeas)
            HPE3631A01Measp25Itext.Text = Str(HPE3631A01Obj.p25VImeas)
            HPE3631A01Measn25Itext.Text = Str(HPE3631A01Obj.n25VImeas)
        End If
    End Sub

    Sub GetAllPSsettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetAllPSsettings.Click
        ' The stored set-points and current limits go into the same boxes that
        ' SetAllPSsettings_Click and the single-quantity handlers read. Val ignores the leading
        ' space that Str adds, so a read-back value can be sent again unchanged.
        If HPE3631AGetIVSettings(1) >= 0.0# Then
            HPE3631A01Setp6Vtext.Text = Str(HPE3631A01Obj.p6Vset)
            HPE3631A01Setp25Vtext.Text = Str(HPE3631A01Obj.p25Vset)
            HPE3631A01Setn25Vtext.Text = Str(HPE3631A01Obj.n25Vset)
            HPE3631A01Setp6Itext.Text = Str(HPE3631A01Obj.p6VILim)
            HPE3631A01Setp25Itext.Text = Str(HPE3631A01Obj.p25VILim)
            HPE3631A01Setn25Itext.Text = Str(HPE3631A01Obj.n25VILim)
        End If
    End Sub

    ''' <summary>
    ''' Outputs are sent in the order 6, 25, -25, each with both its voltage and current. The first
    ''' negative result stops the sequence, so later outputs keep whatever settings they had before.
    ''' </summary>
    Sub SetAllPSsettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetAllPSsettings.Click

        '   Send the commands and check for errors in communication.
        If HPE3631ASetIV(1, 6, Val(HPE3631A01Setp6Vtext.Text), Val(HPE3631A01Setp6Itext.Text)) < 0 Then
            Exit Sub
        End If
        If HPE3631ASetIV(1, 25, Val(HPE3631A01Setp25Vtext.Text), Val(HPE3631A01Setp25Itext.Text)) < 0 Then
            Exit Sub
        End If
        If HPE3631ASetIV(1, -25, Val(HPE3631A01Setn25Vtext.Text), Val(HPE3631A01Setn25Itext.Text)) < 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A01OutputsOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01OutputsOn.Click
        ' The result of HPE3631ASetOutput is ignored, so a failed switch shows nothing on the
        ' form.
        HPE3631ASetOutput(1, True)
    End Sub

    Sub HPE3631A01OutputsOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A01OutputsOff.Click
        HPE3631ASetOutput(1, False)
    End Sub


    ''' <summary>
    ''' The unit 2 handlers from here on mirror the unit 1 handlers above, using index 2, the 02
    ''' controls and HPE3631A02Obj.
    ''' </summary>
    Sub HPE3631A02Initialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Initialize.Click
        Dim BoardNum, BoardAddr, DeviceNum As Integer

        BoardNum = Int(Val(GPIBBoardAddressText.Text))
        DeviceNum = Int(Val(HPE3631A02GPIBaddr.Text))
        BoardAddr = 0
        If HPE3631AInitialize(2, BoardNum, DeviceNum, BoardAddr) < 0 Then
            Exit Sub
        End If
        HPE3631A02Oval.FillColor = System.Drawing.Color.Lime

    End Sub

    Sub HPE3631A02Local_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Local.Click
        If HPE3631ALocal(2) < 0 Then
            Exit Sub
        End If
        HPE3631A02Oval.FillColor = System.Drawing.Color.Red
    End Sub

    ''' <summary>
    ''' Same as HPE3631A01Setp6V_Click but for supply 2. The other five single-quantity handlers
    ''' that follow use the same -99.0 convention.
    ''' </summary>
    Sub HPE3631A02Setp6V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setp6V.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, 6, Val(HPE3631A02Setp6Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02Setp6I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setp6I.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, 6, -99.0#, Val(HPE3631A02Setp6Itext.Text)) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02Setp25V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setp25V.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, 25, Val(HPE3631A02Setp25Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02Setp25I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setp25I.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, 25, -99.0#, Val(HPE3631A02Setp25Itext.Text)) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02Setn25V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setn25V.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, -25, Val(HPE3631A02Setn25Vtext.Text), -99.0#) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02Setn25I_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02Setn25I.Click

        '   Send the command and check for errors in communication.

        If HPE3631ASetIV(2, -25, -99.0#, Val(HPE3631A02Setn25Itext.Text)) >= 0 Then
            Exit Sub
        End If

    End Sub

    Sub HPE3631A02MeasAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02MeasAll.Click

        ' HPE3631AMeasIV(2) must succeed before HPE3631A02Obj's measured fields are read. A
        ' negative result leaves the boxes showing their earlier values.
        If HPE3631AMeasIV(2) >= 0.0# Then
            HPE3631A02Measp6Vtext.Text = Str(HPE3631A02Obj.p6Vmeas)
            HPE3631A02Measp25Vtext.Text = Str(HPE3631A02Obj.p25Vmeas)
            HPE3631A02Measn25Vtext.Text = Str(HPE3631A02Obj.n25Vmeas)
            HPE3631A02Measp6Itext.Text = Str(HPE3631A02Obj.p6VImeas)
            HPE3631A02Measp25Itext.Text = Str(HPE3631A02Obj.p25VImeas)
            HPE3631A02Measn25Itext.Text = Str(HPE3631A02Obj.n25VImeas)
        End If

    End Sub

    Sub GetAllPSsettings2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetAllPSsettings2.Click
        ' Reading the stored settings back into the boxes means SetAllPSsettings2_Click can later
        ' re-send them unchanged.
        If HPE3631AGetIVSettings(2) >= 0.0# Then
            HPE3631A02Setp6Vtext.Text = Str(HPE3631A02Obj.p6Vset)
            HPE3631A02Setp25Vtext.Text = Str(HPE3631A02Obj.p25Vset)
            HPE3631A02Setn25Vtext.Text = Str(HPE3631A02Obj.n25Vset)
            HPE3631A02Setp6Itext.Text = Str(HPE3631A02Obj.p6VILim)
            HPE3631A02Setp25Itext.Text = Str(HPE3631A02Obj.p25VILim)
            HPE3631A02Setn25Itext.Text = Str(HPE3631A02Obj.n25VILim)
        End If
    End Sub

    ''' <summary>
    ''' As for supply 1, the outputs go in the order 6, 25, -25, and the first negative result stops
    ''' the rest from being sent.
    ''' </summary>
    Sub SetAllPSsettings2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetAllPSsettings2.Click
        '   Send the commands and check for errors in communication.
        If HPE3631ASetIV(2, 6, Val(HPE3631A02Setp6Vtext.Text), Val(HPE3631A02Setp6Itext.Text)) < 0 Then
            Exit Sub
        End If
        If HPE3631ASetIV(2, 25, Val(HPE3631A02Setp25Vtext.Text), Val(HPE3631A02Setp25Itext.Text)) < 0 Then
            Exit Sub
        End If
        If HPE3631ASetIV(2, -25, Val(HPE3631A02Setn25Vtext.Text), Val(HPE3631A02Setn25Itext.Text)) < 0 Then
            Exit Sub
        End If
    End Sub

    Sub HPE3631A02OutputsOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02OutputsOn.Click
        ' The return value is ignored here as well, as in the unit 1 outputs handlers.
        HPE3631ASetOutput(2, True)
    End Sub

    Sub HPE3631A02OutputsOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HPE3631A02OutputsOff.Click
        HPE3631ASetOutput(2, False)
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' The timer turns itself off on its first tick, so each enabling yields exactly one Tick
        ' and no further work.
        Timer.Enabled = False
    End Sub

    Sub HP33120AInitialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP33120AInitialize.Click
        Dim BoardNum, BoardAddr, DeviceNum As Integer

        BoardNum = Int(Val(GPIBBoardAddressText.Text))
        DeviceNum = Int(Val(HP33120AGPIBAddr.Text))
        BoardAddr = 0
        ' Only the board number and device address come from the form. As elsewhere, unit index 1
        ' and board address 0 are fixed.
        If HP_33120A_Initialize(1, BoardNum, DeviceNum, BoardAddr) < 0 Then
            Exit Sub
        End If
        HP33120A01Oval.FillColor = System.Drawing.Color.Lime

    End Sub

    Sub HP33120ALocal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP33120ALocal.Click
        ' The oval turns red only after a non-negative result from going to local.
        If HP_33120A_Local(1) < 0 Then
            Exit Sub
        End If
        HP33120A01Oval.FillColor = System.Drawing.Color.Red
    End Sub

    Sub HP33120ASet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HP33120ASet.Click
        Dim wave As HP33120A_waveform
        Dim retval As Short

        ' Sinusoid is the default, and only a checked SquareRadio changes it. Any other selection
        ' on the form still sends a sinusoid.
        wave = HP33120A_waveform.xSinusoid
        If SquareRadio.Checked Then wave = HP33120A_waveform.xSquare

        '   Change the waveform values.
        retval = HP_33120A_set_waveform(1, wave, FreqText.Text, AmplText.Text, OfstText.Text)
        ' The frequency, amplitude and offset boxes are passed as raw text rather than through Val
        ' as in the other handlers. A negative result simply ends the handler, with no message or
        ' indicator change.
        If retval < 0 Then

            '   Communication error.

            Exit Sub
        End If

    End Sub

End Class
