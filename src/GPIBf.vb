' Drives GPIB bench instruments through NI-488.2 Device objects held in module-level fields: two
' Calvirel supplies, one HP3458A meter, two HPE3631A triple-output supplies and one HP33120A
' function generator. Each instrument kind has the same lifecycle. An Initialize routine disposes
' any earlier Device, opens a new one at the given board and addresses, and clears it. Setter and
' measure routines then write command strings and read replies, and a Local routine hands the
' instrument back to its front panel and disposes the Device. A companion Obj structure per unit
' carries the Initialized flag and the last values sent or read, and several routines read those
' cached values back, so Initialize must run before any other routine for that unit.
Imports NationalInstruments
Imports NationalInstruments.NI4882
Imports Microsoft.VisualBasic.Compatibility

Module GPIBf

    ''' <summary>
    ''' Per-unit state for a Calvirel supply. Initialized shows whether the matching Device field
    ''' holds an open Device, and GPIBAddress keeps the primary address passed to
    ''' CalvirelInitialize.
    ''' </summary>
    Public Structure CalvirelType
        Public Initialized As Boolean
        Public GPIBAddress As Int32
    End Structure

    Public OvenDev As NationalInstruments.NI4882.Device
    Public OvenObj As OvenType
    Public Structure OvenType
        Public Initialized As Boolean
        Public TempStr As String
        Public TempDouble As Double
    End Structure

    ''' <summary>
    ''' Each Device field stays Nothing until its Initialize routine runs. The Local routines
    ''' dispose the Device but keep the reference, so the Initialized flag in the matching Obj is
    ''' the only record of whether the Device may still be used.
    ''' </summary>
    Public Calvirel01 As NationalInstruments.NI4882.Device
    Public Calvirel02 As NationalInstruments.NI4882.Device

    ''' <summary>
    ''' These Obj structures are value types held in module fields, so the routines here update them
    ''' in place. A caller that copies one into a local variable gets a fixed copy that does not see
    ''' later updates.
    ''' </summary>
    Public Calvirel01Obj As CalvirelType
    Public Calvirel02Obj As CalvirelType

    Public HP3458A01 As NationalInstruments.NI4882.Device
    Public HP3458A01Obj As HP3458AType

    Public HPE3631A01 As NationalInstruments.NI4882.Device
    Public HPE3631A02 As NationalInstruments.NI4882.Device

    Public HPE3631A01Obj As HPE3631AType
    ''' <summary>
    ''' The snapshot copies receive only the three set points and three limits written by
    ''' HPE3631Asnapshot.
    ''' </summary>
    Public HPE3631A01snapshot As HPE3631AType
    Public HPE3631A02Obj As HPE3631AType
    Public HPE3631A02snapshot As HPE3631AType

    Public HP33120A01 As NationalInstruments.NI4882.Device
    Public HP33120A01Obj As HP33120AType



    ' Function to wait a # of milliseconds [10ms resolution]. Also waits til time runs out

    Public Function InstrumentsWaitTimer(ByVal WaitTime As Integer, Optional ByVal TimeOutLoops As Double = 0) As Integer

        Dim RetVal As Integer = -1
        Dim TimeOutCounter As Double
        ' Interval is in milliseconds, so WaitTime 50 asks for a 50 ms wait. The Timer belongs to
        ' the Instruments form and is shared by every wait in this module.
        Instruments.Timer.Interval = WaitTime
        Instruments.Timer.Enabled = True


        ' The count is in loop passes, not milliseconds, so its length in time depends on how long
        ' each DoEvents takes. With TimeOutLoops 3 the counter runs 2, 1, 0, and the third pass
        ' returns -2 unless the timer stopped first. With the default 0 the counter is ignored and
        ' only the timer can end the wait.
        TimeOutCounter = TimeOutLoops

        ' The loop ends when Timer.Enabled turns False, which then sets RetVal to 0, or when the
        ' loop count runs out, which gives -2. Application.DoEvents lets the timer's Tick run on the
        ' UI thread. Other UI events also run during the wait, so handlers can re-enter these
        ' instrument routines mid-sequence.
        Do While True

            ' The decrement stops at zero, so the counter never goes negative and the timeout test
            ' below stays true once it is reached.
            If TimeOutLoops > 0 And TimeOutCounter > 0 Then
                TimeOutCounter = TimeOutCounter - 1
            End If

            Application.DoEvents()

            If Instruments.Timer.Enabled = False Then

                RetVal = 0

                Exit Do
            End If

            If TimeOutLoops > 0 And TimeOutCounter <= 0 Then
                RetVal = -2
                ' Disabling the timer here means it is also left stopped on the timeout path, as
                ' it is after a normal end.
                Instruments.Timer.Enabled = False
                Exit Do
            End If


        Loop

        InstrumentsWaitTimer = RetVal

    End Function


#Region "CALVIREL"
    'Calvirel 4 qtr power supply GPIB instruction drivers


    ' INITIALIZE THE CALVIREL DEVICE
    Public Function CalvirelInitialize(ByVal CalvirelNum As Int32, ByVal _
    GPIBBoardIdNumber As Int32, ByVal currentPrimaryAddress _
    As Int32, ByVal currentSecondaryAddress As Int32) As Integer

        ' Returns the unit number itself, 1 or 2, on success, unlike the other Initialize
        ' routines, which return 0. The result is -1 for any other CalvirelNum or when any step
        ' throws, because the exception is swallowed without a message.
        Dim RetVal As Integer = -1

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            ' Each unit owns one module-level Device. Calling again disposes the previous Device
            ' before replacing the reference.
            If CalvirelNum = 1 Then
                If Calvirel01Obj.Initialized Then Calvirel01.Dispose() : Calvirel01Obj.Initialized = False

                ' The Device is built from the board index and the primary and secondary addresses
                ' exactly as given. A second call for the same unit reaches this line only after
                ' the earlier Device has been disposed.
                Calvirel01 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                ' The lifetime object returned by InitializeLifetimeService is discarded here.
                DirectCast(Calvirel01, MarshalByRefObject).InitializeLifetimeService()
                ' Clear sends a GPIB device clear before any command, so the supply starts from an
                ' empty input state.
                Calvirel01.Clear()

                ' Initialized is set only after the constructor and Clear both succeed. If Clear
                ' throws, the flag stays False and -1 is returned, even though Calvirel01 already
                ' refers to the new Device.
                Calvirel01Obj.Initialized = True

                ' Only the primary address is recorded; the secondary address is not stored
                ' anywhere.
                Calvirel01Obj.GPIBAddress = currentPrimaryAddress

                RetVal = 1
            ElseIf CalvirelNum = 2 Then
                If Calvirel02Obj.Initialized Then Calvirel02.Dispose() : Calvirel02Obj.Initialized = False
                Calvirel02 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                DirectCast(Calvirel02, MarshalByRefObject).InitializeLifetimeService()
                Calvirel02.Clear()

                Calvirel02Obj.Initialized = True

                Calvirel02Obj.GPIBAddress = currentPrimaryAddress

                RetVal = 2
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        CalvirelInitialize = RetVal

    End Function

    ' RELEASE LOCAL PANEL CONTROL OF DEVICE
    Public Function CalvirelLocal(ByVal CalvirelNum As Int32) As Integer

        ' Returns 0 after unit 1 or 2 is released, and -1 for any other number or when a call
        ' throws. A unit that was never initialized has a Nothing Device, which throws here and is
        ' swallowed, giving -1.
        Dim RetVal As Integer = -1


        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If CalvirelNum = 1 Then
                ' The instrument's own "L" command goes out first, while the Device is still open.
                ' The bus GoToLocal and Dispose follow.
                Calvirel01.Write("L")  ' GO TO LOCAL GIPB
                Calvirel01.GoToLocal()
                Calvirel01.Dispose()
                ' The flag is cleared only when all three calls succeed. If the Write throws,
                ' Initialized stays True and the Device is not disposed.
                Calvirel01Obj.Initialized = False
                RetVal = 0
            ElseIf CalvirelNum = 2 Then
                Calvirel02.Write("L")  ' GO TO LOCAL GIPB
                Calvirel02.GoToLocal()
                Calvirel02.Dispose()
                Calvirel02Obj.Initialized = False
                RetVal = 0
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        CalvirelLocal = RetVal

    End Function

    ' SET CALVIREL VOLTAGE OUTPUT
    Public Function CalvirelSetV(ByVal CalvirelNum As Int32, _
                                 ByVal Voltage As Double) As String

        ' "-999.999" is the text handed back when the write throws. This includes calling for a
        ' unit whose Device is still Nothing, because this routine does not check Initialized.
        Dim RetVal As String = "-999.999"

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Dim myVoltage As Double
        Dim msgstr As String = ""

        myVoltage = Voltage

        ' The Calvirel command covers -10 V to +100 V. Out-of-range requests are clamped silently,
        ' so a request for -15 V is sent and reported as -10 V.
        If myVoltage > 100 Then
            myVoltage = 100
        ElseIf myVoltage < -10 Then
            myVoltage = -10
        End If

        ' The command is "V1" or "V2", a sign, and seven digits. V1 covers up to 10 V in 10 µV
        ' steps: 2.5 V gives 2.5 × 100000 = 250000, sent as "V1+0250000", and -5 V becomes
        ' "V1-0500000". V2 covers above 10 V in 100 µV steps: 50 V gives "V2+0500000" and 100 V
        ' gives "V2+1000000". Since myVoltage is above 10 in the V2 branch, its sign is always
        ' "+".
        If myVoltage <= 10 Then

            msgstr = "V1"
            If myVoltage >= 0 Then
                msgstr = msgstr & "+"
            Else
                msgstr = msgstr & "-"
                myVoltage = myVoltage * -1
            End If


            msgstr = msgstr & VB6.Format(myVoltage * 100000, "0000000")


        ElseIf myVoltage > 10 And myVoltage <= 100 Then

            msgstr = "V2"
            If myVoltage >= 0 Then
                msgstr = msgstr & "+"
            Else
                msgstr = msgstr & "-"
                myVoltage = myVoltage * -1
            End If


            msgstr = msgstr & VB6.Format(myVoltage * 10000, "0000000")

        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            ' Any CalvirelNum other than 1 is sent to the second supply, unlike the other Calvirel
            ' routines, which ignore unknown numbers.
            If CalvirelNum = 1 Then
                Calvirel01.Write(msgstr)
            Else
                Calvirel02.Write(msgstr)
            End If

            ' myVoltage has already been made positive for negative requests, so the sign is put
            ' back by hand. For example, -5 returns "-5.0" and -15 returns "-10.0" after the
            ' clamp. Note that this describes the clamped value that was sent, not the requested
            ' one.
            RetVal = VB6.Format(myVoltage, "#0.0####")
            If Voltage < 0 Then RetVal = "-" & RetVal

        Catch ex As Exception
            ' Unlike CalvirelInitialize and CalvirelLocal, a failure here is reported to the user
            ' in a message box.
            MessageBox.Show(ex.Message)


        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        CalvirelSetV = RetVal

    End Function

#End Region


#Region "HP3458A"

    ''' <summary>
    ''' Selection holds the last mode that HP3458ASelectParm fully applied. LastStrOut and
    ''' LastMeasurement hold the last reply of HP3458AMeasure as text and as a number, and are reset
    ''' to 999999 at the start of each measure.
    ''' </summary>
    Public Structure HP3458AType
        Public Initialized As Boolean
        Public Selection As HP3458A_select
        Public GPIBAddress As Int32
        Public LastMeasurement As Double
        Public LastStrOut As String
    End Structure

    ''' <summary>
    ''' HP3458ASelectParm accepts only DCV and DCI. ERRORVAL is what it returns when a mode is
    ''' refused or not fully applied.
    ''' </summary>
    Public Enum HP3458A_select
        DCV
        DCI
        ACV
        ACI
        OHM2W
        OHM4W
        FREQ
        ERRORVAL
    End Enum

    ' INITIALIZE THE HP3458A DEVICE
    Public Function HP3458AInitialize(ByVal _
    HP3458ANum As Int32, ByVal GPIBBoardIdNumber As Int32, _
    ByVal currentPrimaryAddress As Int32, ByVal currentSecondaryAddress As _
    Int32) As Integer

        ' Returns 0 only for unit 1, the one unit this driver supports. Any other number, or an
        ' exception during open or clear, gives -1.
        Dim RetVal As Integer = -1

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HP3458ANum = 1 Then
                If HP3458A01Obj.Initialized Then HP3458A01.Dispose() : HP3458A01Obj.Initialized = False
                HP3458A01 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                DirectCast(HP3458A01, MarshalByRefObject).InitializeLifetimeService()
                HP3458A01.Clear()

                RetVal = 0

                HP3458A01Obj.Initialized = True
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HP3458AInitialize = RetVal

    End Function

    ' RELEASE LOCAL PANEL CONTROL OF DEVICE
    Public Function HP3458ALocal(ByVal HP3458ANum As Int32) As Integer

        ' Returns 0 for unit 1 after GoToLocal and Dispose both succeed, and -1 otherwise.
        ' Initialized is left True if either call throws.
        Dim RetVal As Integer = -1


        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HP3458ANum = 1 Then

                HP3458A01.GoToLocal()
                HP3458A01.Dispose()

                HP3458A01Obj.Initialized = False
                RetVal = 0
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HP3458ALocal = RetVal

    End Function

    ' SET HP3458A SELECTION
    Public Function HP3458ASelectParm(ByVal HP3458ANum As Int32, ByVal Parm As HP3458A_select) As HP3458A_select

        Dim MyStr As String = ""
        ' WritesDone counts only writes that returned without an exception. Each write sits in its
        ' own Try, so a failure skips that count and the loop continues.
        Dim WritesDone As Int32 = 0

        'Default to error
        HP3458ASelectParm = HP3458A_select.ERRORVAL

        If Instruments.Visible = False Then
            Instruments.Show()
        End If


        If Parm = HP3458A_select.DCV Or Parm = HP3458A_select.DCI Then

        Else
            'If any other parm is sent, return with error
            Exit Function
        End If
        ' Each pass builds one command and writes it, so a full selection is seven separate bus
        ' writes in fixed order, from RESET to TRIG AUTO. For a unit other than 1 nothing is
        ' written and the result stays ERRORVAL.
        For Index As Int32 = 1 To 7

            Select Case Index
                Case 1 'Reset
                    MyStr = "RESET"
                Case 2  'Hold reading trigger so that no new readings occur while selection changes.
                    MyStr = "TRIG HOLD"
                Case 3  'Set DMM for Type of parm to measure
                    If Parm = HP3458A_select.DCV Then MyStr = "DCV"
                    If Parm = HP3458A_select.DCI Then MyStr = "DCI"
                Case 4  'Set Auto Range
                    MyStr = "RANGE AUTO"
                Case 5  'Set measurement resolution to 10 digits
                    MyStr = "NPLC 10"
                Case 6  'Turn off offset cancelation
                    MyStr = "AZERO OFF"
                Case 7  'Set DMM back to automatic reading trigger.
                    MyStr = "TRIG AUTO"
            End Select
            ' A failed write is swallowed and the loop moves to the next command. The result is
            ' DCV or DCI only if every write, including the final TRIG AUTO, succeeds.
            Try
                'name cursor as wait
                Cursor.Current = Cursors.WaitCursor
                If HP3458ANum = 1 Then
                    HP3458A01.Write(MyStr)
                    WritesDone = WritesDone + 1

                    ' The result and Selection change only on the seventh pass, and only when all
                    ' seven writes succeeded. If, for example, the RANGE AUTO write fails,
                    ' WritesDone ends at 6, the function returns ERRORVAL and Selection keeps its
                    ' old value, even though the meter received the other six commands.
                    If Index = 7 And WritesDone = 7 And Parm = HP3458A_select.DCV Then
                        HP3458ASelectParm = HP3458A_select.DCV
                        HP3458A01Obj.Selection = HP3458A_select.DCV
                    End If
                    If Index = 7 And WritesDone = 7 And Parm = HP3458A_select.DCI Then
                        HP3458ASelectParm = HP3458A_select.DCI
                        HP3458A01Obj.Selection = HP3458A_select.DCI
                    End If
                End If


            Catch ex As Exception

            Finally
                'set cursor to default
                Cursor.Current = Cursors.Default

            End Try

        Next

    End Function

    ' MEASURE HP3458A SELECTION
    Public Function HP3458AMeasure(ByVal HP3458ANum As Int32) As String
        Dim MyStr As String
        Dim msgstr As String = ""
        ' "999999" is both the default return and the marker stored in LastStrOut and
        ' LastMeasurement. A unit other than 1, or any exception during the exchange, leaves all
        ' three at that value.
        Dim RetVal As String = "999999"

        ' The cached reading is reset before any bus traffic, so a failed measure leaves the
        ' marker instead of an earlier reading.
        HP3458A01Obj.LastStrOut = "999999"
        HP3458A01Obj.LastMeasurement = 999999


        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HP3458ANum = 1 Then

                ' The sequence is fixed: write END ALWAYS, wait 25 ms, send a bus trigger, wait
                ' 200 ms, then read one reply. Each wait pumps UI messages through
                ' InstrumentsWaitTimer.
                msgstr = "END ALWAYS"
                HP3458A01.Write(msgstr)
                InstrumentsWaitTimer(25)
                HP3458A01.Trigger()

                InstrumentsWaitTimer(200)

                MyStr = Space(18)
                ' The carriage return and line feed are stripped from the reply before it is
                ' compared and parsed.
                MyStr = RemoveCommonEscapeSequences(HP3458A01.ReadString)

                ' Only a reply of exactly eighteen spaces is treated as no reading; any other text
                ' is passed on as read.
                If MyStr = "                  " Then MyStr = "999999"

                RetVal = MyStr

                HP3458A01Obj.LastStrOut = MyStr
                ' Val ignores leading spaces, reads exponent notation and always uses "." as the
                ' decimal point. For example, "-1.234567890E-03" becomes -0.00123456789, and text
                ' with no leading number becomes 0.
                HP3458A01Obj.LastMeasurement = Val(MyStr)

            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HP3458AMeasure = RetVal

    End Function



#End Region

#Region "HPE3631A"

    ''' <summary>
    ''' For each of the three outputs, Vset and VILim hold the values last sent by HPE3631ASetIV or
    ''' read back by HPE3631AGetIVSettings. Vmeas and VImeas hold the readings from HPE3631AMeasIV.
    ''' OutputsOnOff is the state last sent by HPE3631ASetOutput.
    ''' </summary>
    Public Structure HPE3631AType
        Public Initialized As Boolean
        Public GPIBAddress As Int16
        Public OutputsOnOff As Boolean
        Public p6Vset As Double
        Public p6VILim As Double
        Public p6Vmeas As Double
        Public p6VImeas As Double
        Public p25Vset As Double
        Public p25VILim As Double
        Public p25Vmeas As Double
        Public p25VImeas As Double
        Public n25Vset As Double
        Public n25VILim As Double
        Public n25Vmeas As Double
        Public n25VImeas As Double
    End Structure


    ' INITIALIZE THE HPE3631A DEVICE
    Public Function HPE3631AInitialize(ByVal HPE3631ANum As Int32, ByVal GPIBBoardIdNumber As Int32, _
    ByVal currentPrimaryAddress As Int32, _
    ByVal currentSecondaryAddress As Int32) As Integer

        ' Returns 0 after unit 1 or 2 is opened and cleared, and -1 for any other number or on an
        ' exception, which is also shown in a message box.
        Dim RetVal As Integer = -1

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HPE3631ANum = 1 Then
                If HPE3631A01Obj.Initialized Then HPE3631A01.Dispose() : HPE3631A01Obj.Initialized = False
                HPE3631A01 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                DirectCast(HPE3631A01, MarshalByRefObject).InitializeLifetimeService()
                HPE3631A01.Clear()
                HPE3631A01Obj.GPIBAddress = currentPrimaryAddress
                HPE3631A01Obj.Initialized = True
                RetVal = 0
            ElseIf HPE3631ANum = 2 Then
                If HPE3631A02Obj.Initialized Then HPE3631A02.Dispose() : HPE3631A02Obj.Initialized = False
                HPE3631A02 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                DirectCast(HPE3631A02, MarshalByRefObject).InitializeLifetimeService()
                HPE3631A02.Clear()
                HPE3631A02Obj.GPIBAddress = currentPrimaryAddress
                HPE3631A02Obj.Initialized = True
                RetVal = 0
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HPE3631AInitialize = RetVal

    End Function

    ' RELEASE LOCAL PANEL CONTROL OF DEVICE
    Public Function HPE3631ALocal(ByVal HPE3631ANum As Int32) As Integer

        ' Returns 0 for unit 1 or 2 after GoToLocal and Dispose, and -1 otherwise. An exception is
        ' swallowed and leaves Initialized unchanged.
        Dim RetVal As Integer = -1


        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HPE3631ANum = 1 Then

                HPE3631A01.GoToLocal()
                HPE3631A01.Dispose()

                HPE3631A01Obj.Initialized = False
                RetVal = 0
            ElseIf HPE3631ANum = 2 Then
                HPE3631A02.GoToLocal()
                HPE3631A02.Dispose()

                HPE3631A02Obj.Initialized = False
                RetVal = 0
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HPE3631ALocal = RetVal

    End Function

    ' SET HPE3631A OUTPUT VOLTAGE & CURRENT LIMITS
    Public Function HPE3631ASetIV(ByVal HPE3631ANum As Int32, ByVal TerminalSelect As Int32, _
                                  Optional ByVal Voltage As Double = -99, _
                                  Optional ByVal Ilimit As Double = -99) As Integer

        ' Each call selects the output, waits 50 ms, clamps the request into the stored set point
        ' and limit, and sends one APPL command built from those stored values. The value -99
        ' means "keep the stored value", so a call that gives only Voltage resends the previous
        ' limit. There is no Try here, so bus errors reach the caller. For units 1 and 2 the
        ' return is 0 whenever no exception occurs.
        Dim RetVal As Integer = -1
        Dim msgstr As String = ""

        If HPE3631ANum = 1 Then
            ' TerminalSelect must be 6, 25 or -25. Any other value leaves msgstr empty for both
            ' writes, while the return is still 0.
            If TerminalSelect = 6 Then
                msgstr = "INST:SEL P6V"
            ElseIf TerminalSelect = 25 Then
                msgstr = "INST:SEL P25V"
            ElseIf TerminalSelect = -25 Then
                msgstr = "INST:SEL N25V"
            End If

            HPE3631A01.Write(msgstr)

            InstrumentsWaitTimer(50)

            ' The clamps are: 6 gives 0 to 6 V with a limit of 0 to 5; 25 gives 0 to 25 V with a
            ' limit of 0 to 1; -25 gives -25 to 0 V with a limit of 0 to 1. For example, (1, 25,
            ' 30, 0.5) stores 25 and 0.5 and sends "APPL P25V,25.00,0.50".
            If TerminalSelect = 6 Then
                If Voltage = -99 Then
                    HPE3631A01Obj.p6Vset = HPE3631A01Obj.p6Vset
                ElseIf Voltage < 0 Then
                    HPE3631A01Obj.p6Vset = 0
                ElseIf Voltage > 6 Then
                    HPE3631A01Obj.p6Vset = 6
                Else
                    HPE3631A01Obj.p6Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A01Obj.p6VILim = HPE3631A01Obj.p6VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A01Obj.p6VILim = 0
                ElseIf Ilimit > 5 Then
                    HPE3631A01Obj.p6VILim = 5
                Else
                    HPE3631A01Obj.p6VILim = Ilimit
                End If

                msgstr = "APPL P6V,"
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.p6Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.p6VILim, "#0.00#")
            ElseIf TerminalSelect = 25 Then
                If Voltage = -99 Then
                    HPE3631A01Obj.p25Vset = HPE3631A01Obj.p25Vset
                ElseIf Voltage < 0 Then
                    HPE3631A01Obj.p25Vset = 0
                ElseIf Voltage > 25 Then
                    HPE3631A01Obj.p25Vset = 25
                Else
                    HPE3631A01Obj.p25Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A01Obj.p25VILim = HPE3631A01Obj.p25VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A01Obj.p25VILim = 0
                ElseIf Ilimit > 1 Then
                    HPE3631A01Obj.p25VILim = 1
                Else
                    HPE3631A01Obj.p25VILim = Ilimit
                End If

                msgstr = "APPL P25V,"
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.p25Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.p25VILim, "#0.00#")
            ElseIf TerminalSelect = -25 Then
                ' On the negative output, -99 lies outside the -25 to 0 range but is still taken
                ' as "keep", because that test comes first. A caller therefore cannot ask for -99
                ' to be clamped to -25.
                If Voltage = -99 Then
                    HPE3631A01Obj.n25Vset = HPE3631A01Obj.n25Vset
                ElseIf Voltage > 0 Then
                    HPE3631A01Obj.n25Vset = 0
                ElseIf Voltage < -25 Then
                    HPE3631A01Obj.n25Vset = -25
                Else
                    HPE3631A01Obj.n25Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A01Obj.n25VILim = HPE3631A01Obj.n25VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A01Obj.n25VILim = 0
                ElseIf Ilimit > 1 Then
                    HPE3631A01Obj.n25VILim = 1
                Else
                    HPE3631A01Obj.n25VILim = Ilimit
                End If

                msgstr = "APPL N25V,"
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.n25Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A01Obj.n25VILim, "#0.00#")
            End If

            HPE3631A01.Write(msgstr)
            RetVal = 0


        ElseIf HPE3631ANum = 2 Then
            If TerminalSelect = 6 Then
                msgstr = "INST:SEL P6V"
            ElseIf TerminalSelect = 25 Then
                msgstr = "INST:SEL P25V"
            ElseIf TerminalSelect = -25 Then
                msgstr = "INST:SEL N25V"
            End If

            HPE3631A02.Write(msgstr)

            InstrumentsWaitTimer(50)

            If TerminalSelect = 6 Then
                If Voltage = -99 Then
                    HPE3631A02Obj.p6Vset = HPE3631A02Obj.p6Vset
                ElseIf Voltage < 0 Then
                    HPE3631A02Obj.p6Vset = 0
                ElseIf Voltage > 6 Then
                    HPE3631A02Obj.p6Vset = 6
                Else
                    HPE3631A02Obj.p6Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A02Obj.p6VILim = HPE3631A02Obj.p6VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A02Obj.p6VILim = 0
                ElseIf Ilimit > 5 Then
                    HPE3631A02Obj.p6VILim = 5
                Else
                    HPE3631A02Obj.p6VILim = Ilimit
                End If

                msgstr = "APPL P6V,"
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.p6Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.p6VILim, "#0.00#")
            ElseIf TerminalSelect = 25 Then
                If Voltage = -99 Then
                    HPE3631A02Obj.p25Vset = HPE3631A02Obj.p25Vset
                ElseIf Voltage < 0 Then
                    HPE3631A02Obj.p25Vset = 0
                ElseIf Voltage > 25 Then
                    HPE3631A02Obj.p25Vset = 25
                Else
                    HPE3631A02Obj.p25Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A02Obj.p25VILim = HPE3631A02Obj.p25VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A02Obj.p25VILim = 0
                ElseIf Ilimit > 1 Then
                    HPE3631A02Obj.p25VILim = 1
                Else
                    HPE3631A02Obj.p25VILim = Ilimit
                End If

                msgstr = "APPL P25V,"
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.p25Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.p25VILim, "#0.00#")
            ElseIf TerminalSelect = -25 Then
                If Voltage = -99 Then
                    HPE3631A02Obj.n25Vset = HPE3631A02Obj.n25Vset
                ElseIf Voltage > 0 Then
                    HPE3631A02Obj.n25Vset = 0
                ElseIf Voltage < -25 Then
                    HPE3631A02Obj.n25Vset = -25
                Else
                    HPE3631A02Obj.n25Vset = Voltage
                End If

                If Ilimit = -99 Then
                    HPE3631A02Obj.n25VILim = HPE3631A02Obj.n25VILim
                ElseIf Ilimit < 0 Then
                    HPE3631A02Obj.n25VILim = 0
                ElseIf Ilimit > 1 Then
                    HPE3631A02Obj.n25VILim = 1
                Else
                    HPE3631A02Obj.n25VILim = Ilimit
                End If

                msgstr = "APPL N25V,"
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.n25Vset, "#0.00#") & ","
                msgstr = msgstr & VB6.Format(HPE3631A02Obj.n25VILim, "#0.00#")
            End If

            HPE3631A02.Write(msgstr)
            RetVal = 0
        End If

        HPE3631ASetIV = RetVal
    End Function

    ' MEASURE HPE3631A CURRENT & VOLTAGE
    Public Function HPE3631AMeasIV(ByVal HPE3631ANum As Int32) As Double
        ' The readings go into the Obj fields; the function itself never assigns a return value,
        ' so it returns 0. Nothing is sent if the unit is not initialized. Otherwise each output
        ' is selected and queried for current, then voltage, in the order N25V, P25V, P6V, with 50
        ' ms waits, at least 450 ms in all. P6V is left selected afterwards. Bus errors are not
        ' caught.
        Dim msgstr As String = ""
        Dim MyStr As String = ""

        If HPE3631ANum = 1 Then

            If HPE3631A01Obj.Initialized = False Then Exit Function

            msgstr = "INST:SEL N25V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "MEAS:CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            ' Val takes the leading number of the reply and yields 0 for a reply with no number,
            ' so a missing reading cannot be told apart from a true zero.
            HPE3631A01Obj.n25VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.n25Vmeas = Val(MyStr)

            msgstr = "INST:SEL P25V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)


            msgstr = "MEAS:CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p25VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p25Vmeas = Val(MyStr)

            msgstr = "INST:SEL P6V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "MEAS:CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p6VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p6Vmeas = Val(MyStr)

        ElseIf HPE3631ANum = 2 Then

            If HPE3631A02Obj.Initialized = False Then Exit Function

            msgstr = "INST:SEL N25V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "MEAS:CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.n25VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.n25Vmeas = Val(MyStr)

            msgstr = "INST:SEL P25V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)


            msgstr = "MEAS:CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p25VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p25Vmeas = Val(MyStr)

            msgstr = "INST:SEL P6V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "MEAS:CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p6VImeas = Val(MyStr)

            msgstr = "MEAS:VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p6Vmeas = Val(MyStr)

        End If

    End Function

    ' GET HPE3631A OUTPUT VOLTAGE & CURRENT LIMITS
    Public Function HPE3631AGetIVSettings(ByVal HPE3631ANum As Int32) As Double
        Dim msgstr As String = ""
        Dim MyStr As String = ""

        ' Returns -1 if the unit number is unknown or not initialized, and 0 after all six
        ' queries. CURR? and VOLT? return the programmed limit and set point, not a measurement.
        ' The replies overwrite the Vset and VILim fields, replacing whatever HPE3631ASetIV had
        ' cached. As with the measure routine, P6V is left selected and exceptions propagate.
        HPE3631AGetIVSettings = -1

        If HPE3631ANum = 1 Then

            If HPE3631A01Obj.Initialized = False Then Exit Function

            msgstr = "INST:SEL N25V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.n25VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.n25Vset = Val(MyStr)

            msgstr = "INST:SEL P25V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)


            msgstr = "CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p25VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p25Vset = Val(MyStr)

            msgstr = "INST:SEL P6V"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "CURR?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p6VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A01.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A01.ReadString
            HPE3631A01Obj.p6Vset = Val(MyStr)

            HPE3631AGetIVSettings = 0

        ElseIf HPE3631ANum = 2 Then

            If HPE3631A02Obj.Initialized = False Then Exit Function

            msgstr = "INST:SEL N25V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.n25VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.n25Vset = Val(MyStr)

            msgstr = "INST:SEL P25V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)


            msgstr = "CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p25VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p25Vset = Val(MyStr)

            msgstr = "INST:SEL P6V"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)

            msgstr = "CURR?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p6VILim = Val(MyStr)

            msgstr = "VOLT?"
            HPE3631A02.Write(msgstr)
            InstrumentsWaitTimer(50)
            MyStr = HPE3631A02.ReadString
            HPE3631A02Obj.p6Vset = Val(MyStr)

            HPE3631AGetIVSettings = 0

        End If


    End Function

    ' SET HPE3631A OUTPUTS ON OR OFF
    Public Function HPE3631ASetOutput(ByVal HPE3631ANum As Int32, ByVal OutputsOnOff As Boolean)

        ' A single OUTP:STAT command switches all outputs of the unit together. OutputsOnOff is
        ' cached only after the write returns. The result is 0 for unit 1 or 2 and -1 otherwise.
        Dim RetVal = -1
        Dim msgstr As String
        If OutputsOnOff = True Then
            msgstr = "OUTP:STAT ON"
        Else
            msgstr = "OUTP:STAT OFF"
        End If

        If HPE3631ANum = 1 Then
            HPE3631A01.Write(msgstr)
            HPE3631A01Obj.OutputsOnOff = OutputsOnOff
            RetVal = 0
        ElseIf HPE3631ANum = 2 Then
            HPE3631A02.Write(msgstr)
            HPE3631A02Obj.OutputsOnOff = OutputsOnOff
            RetVal = 0
        End If

        HPE3631ASetOutput = RetVal

    End Function

    ' HPE3631A SNAPSHOT SAVE AND RESTORE
    Public Function HPE3631Asnapshot(ByVal HPE3631ANum As Int32, ByVal TrueToSaveFalseToRestore _
                                     As Boolean) As Int32

        ' Default to error
        HPE3631Asnapshot = -1

        ' Save voltage current set points into snapshot
        If HPE3631ANum = 1 Then

            If TrueToSaveFalseToRestore = True Then
                If HPE3631AGetIVSettings(HPE3631ANum) < 0 Then Exit Function
                HPE3631A01snapshot.p6Vset = HPE3631A01Obj.p6Vset
                HPE3631A01snapshot.p25Vset = HPE3631A01Obj.p25Vset
                HPE3631A01snapshot.n25Vset = HPE3631A01Obj.n25Vset
                HPE3631A01snapshot.p6VILim = HPE3631A01Obj.p6VILim
                HPE3631A01snapshot.p25VILim = HPE3631A01Obj.p25VILim
                HPE3631A01snapshot.n25VILim = HPE3631A01Obj.n25VILim

                HPE3631Asnapshot = 0
            Else  ' Restore voltage current set points from snapshot

                If HPE3631ASetIV(HPE3631ANum, 6, HPE3631A01snapshot.p6Vset, HPE3631A01snapshot.p6VILim) < 0 Then Exit Function
                If HPE3631ASetIV(HPE3631ANum, 25, HPE3631A01snapshot.p25Vset, HPE3631A01snapshot.p25VILim) < 0 Then Exit Function
                If HPE3631ASetIV(HPE3631ANum, -25, HPE3631A01snapshot.n25Vset, HPE3631A01snapshot.n25VILim) < 0 Then Exit Function
                HPE3631Asnapshot = 0
            End If

        ElseIf HPE3631ANum = 2 Then

            If TrueToSaveFalseToRestore = True Then
                If HPE3631AGetIVSettings(HPE3631ANum) < 0 Then Exit Function
                HPE3631A02snapshot.p6Vset = HPE3631A02Obj.p6Vset
                HPE3631A02snapshot.p25Vset = HPE3631A02Obj.p25Vset
                HPE3631A02snapshot.n25Vset = HPE3631A02Obj.n25Vset
                HPE3631A02snapshot.p6VILim = HPE3631A02Obj.p6VILim
                HPE3631A02snapshot.p25VILim = HPE3631A02Obj.p25VILim
                HPE3631A02snapshot.n25VILim = HPE3631A02Obj.n25VILim

                HPE3631Asnapshot = 0
            Else  ' Restore voltage current set points from snapshot

                If HPE3631ASetIV(HPE3631ANum, 6, HPE3631A02snapshot.p6Vset, HPE3631A02snapshot.p6VILim) < 0 Then Exit Function
                If HPE3631ASetIV(HPE3631ANum, 25, HPE3631A02snapshot.p25Vset, HPE3631A02snapshot.p25VILim) < 0 Then Exit Function
                If HPE3631ASetIV(HPE3631ANum, -25, HPE3631A02snapshot.n25Vset, HPE3631A02snapshot.n25VILim) < 0 Then Exit Function
                HPE3631Asnapshot = 0
            End If

        End If

    End Function

#End Region

#Region "HP-33120A"

    ''' <summary>
    ''' Frequency, Amplitude and Offset hold the numbers from the last successful
    ''' HP_33120A_set_waveform. Waveform is not written by any routine in this module.
    ''' </summary>
    Public Structure HP33120AType
        Public Initialized As Boolean
        Public GPIBAddress As Int16
        Public Waveform As HP33120A_waveform
        Public Frequency As Double
        Public Amplitude As Double
        Public Offset As Double
    End Structure

    Public Enum HP33120A_waveform
        xSinusoid
        xSquare
        xTriangle
        xRamp
        xNoise
        xDC
        xUser
    End Enum

    ' INITIALIZE THE HP33120A DEVICE
    Public Function HP_33120A_Initialize(ByVal HP33120ANum As Int32, ByVal GPIBBoardIdNumber _
                                         As Int32, ByVal currentPrimaryAddress As Int32, _
                                         ByVal currentSecondaryAddress As Int32) As Int16

        ' Returns 0 only for unit 1 after open and clear, and -1 otherwise. Exceptions are shown
        ' in a message box.
        Dim RetVal As Int16 = -1

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HP33120ANum = 1 Then
                If HP33120A01Obj.Initialized Then HP33120A01.Dispose() : HP33120A01Obj.Initialized = False
                HP33120A01 = New NationalInstruments.NI4882.Device(GPIBBoardIdNumber, currentPrimaryAddress, currentSecondaryAddress)
                DirectCast(HP33120A01, MarshalByRefObject).InitializeLifetimeService()
                HP33120A01.Clear()
                HP33120A01Obj.GPIBAddress = currentPrimaryAddress
                HP33120A01Obj.Initialized = True
                RetVal = 0
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HP_33120A_Initialize = RetVal

    End Function

    ' RELEASE LOCAL PANEL CONTROL OF DEVICE
    Public Function HP_33120A_Local(ByVal HP33120ANum As Int32) As Int32

        ' Returns 0 for unit 1 after GoToLocal and Dispose, and -1 for any other number or when
        ' either call throws.
        Dim RetVal As Int32 = -1

        If Instruments.Visible = False Then
            Instruments.Show()
        End If

        Try

            'name cursor as wait
            Cursor.Current = Cursors.WaitCursor

            If HP33120ANum = 1 Then

                HP33120A01.GoToLocal()
                HP33120A01.Dispose()

                HP33120A01Obj.Initialized = False
                RetVal = 0
            End If


        Catch ex As Exception

        Finally
            'set cursor to default
            Cursor.Current = Cursors.Default

        End Try

        HP_33120A_Local = RetVal

    End Function

    ' SET FUNCTION GENERATOR WAVEFORM
    Public Function HP_33120A_set_waveform(ByRef HP33120ANum As Int32, _
    ByRef Waveform As HP33120A_waveform, ByRef Frequency As String, _
    ByRef Amplitude As String, ByRef Offset As String) As Int16

        Dim freq_val As Double = 0
        Dim amp_val As Double
        Dim offs_val As Double

        ' -999 is returned when the write throws; 1 means the command was sent. CDbl converts the
        ' three strings using the current culture and throws on text that is not numeric. That
        ' happens before anything is sent and outside any Try, so the exception reaches the
        ' caller.
        HP_33120A_set_waveform = -999

        amp_val = CDbl(Amplitude)
        offs_val = CDbl(Offset)

        ' The command has the form "APPL:<shape> <frequency> <unit>, <amplitude> VPP, <offset>".
        ' For example, a sine wave at "1000" Hz, amplitude "2" and offset "-0.5" gives "APPL:SIN
        ' 1.0 KHZ, 2.0 VPP, -0.5".
        Dim msgstr As String = "APPL:"

        If Waveform = HP33120A_waveform.xSinusoid Then
            msgstr = msgstr & "SIN "
        ElseIf Waveform = HP33120A_waveform.xSquare Then 'square
            msgstr = msgstr & "SQU "
        ElseIf Waveform = HP33120A_waveform.xTriangle Then
            msgstr = msgstr & "TRI "
        ElseIf Waveform = HP33120A_waveform.xRamp Then
            msgstr = msgstr & "RAMP "
        ElseIf Waveform = HP33120A_waveform.xNoise Then
            msgstr = msgstr & "NOIS "
        ElseIf Waveform = HP33120A_waveform.xDC Then
            msgstr = msgstr & "DC "
        ElseIf Waveform = HP33120A_waveform.xUser Then
            msgstr = msgstr & "USER "
        End If


        ' The unit is chosen so the number stays small. 440 gives "440.0 HZ", 2500 gives "2.5 KHZ"
        ' and 1500000 gives "1.5 MHZ". A frequency below 0.001 matches no branch, so the frequency
        ' field is left out of the command.
        If CDbl(Frequency) >= 0.001 And CDbl(Frequency) < 1000 Then
            msgstr = msgstr & VB6.Format(CDbl(Frequency), "##0.0##") & " HZ, "
        ElseIf CDbl(Frequency) >= 1000 And CDbl(Frequency) < 1000000.0# Then
            msgstr = msgstr & VB6.Format(CDbl(Frequency) / 1000, "##0.0##") & " KHZ, "
        ElseIf CDbl(Frequency) >= 1000000.0# Then
            msgstr = msgstr & VB6.Format(CDbl(Frequency) / 1000000.0#, "#0.0#####") & " MHZ, "
        End If


        msgstr = msgstr & VB6.Format(amp_val, "##0.0##") & " VPP, "

        ' A negative offset is written as "-" followed by its absolute value, for example -0.5
        ' gives "-0.5".
        If CDbl(Offset) >= 0 Then  'positive
            msgstr = msgstr & VB6.Format(offs_val, "#0.0##")
        Else
            msgstr = msgstr & "-" & VB6.Format(-1 * offs_val, "#0.0##")
        End If

        ' Only unit 1 is written. For any other number nothing is sent, yet the values below are
        ' still cached in HP33120A01Obj and 1 is returned.
        If HP33120ANum = 1 Then
            Try
                HP33120A01.Write(msgstr)
            Catch ex As Exception
                GoTo get_out
            Finally
            End Try
        End If

        ' These values are cached only when the write did not throw, because the failure path
        ' jumps to get_out past them.
        HP33120A01Obj.Frequency = CDbl(Frequency)
        HP33120A01Obj.Amplitude = amp_val
        HP33120A01Obj.Offset = offs_val

        HP_33120A_set_waveform = 1

get_out:


    End Function

#End Region


    'Function to replace common escaped special characters in a string
    ' with actual special characters.
    ' Example:  s.Replace("\\n", "\n").Replace("\\r", "\r")
    ' Use input string "ClassNum:  \n  DescNum:  \n\r  ChkSum:  \n" to see difference
    Public Function ReplaceCommonEscapeSequences(ByVal s As String) As String
        ' In Visual Basic, "\n" is a literal backslash followed by n. This turns those
        ' two-character sequences into real control characters, so the four-character "A\nB"
        ' becomes A, a line feed, then B. The "\n" sequences are replaced before the "\r"
        ' sequences.
        Return s.Replace("\n", vbLf).Replace("\r", vbCr)
    End Function

    'Function to insert common escaped special characters in a string
    Public Function InsertCommonEscapeSequences(ByVal s As String) As String
        ' This is the reverse of ReplaceCommonEscapeSequences: each line feed becomes the two
        ' characters "\n", and each carriage return becomes "\r".
        Return s.Replace(vbLf, "\n").Replace(vbCr, "\r")
    End Function

    'Function to remove common escaped special characters in a string 
    Public Function RemoveCommonEscapeSequences(ByVal s As String) As String
        ' Removes every carriage return and line feed, wherever they occur, not only at the ends.
        ' HP3458AMeasure uses it to drop the reply terminator, so "1.5E+00" followed by CR LF
        ' becomes "1.5E+00".
        Return s.Replace(vbLf, "").Replace(vbCr, "")
    End Function

End Module
