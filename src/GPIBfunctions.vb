Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Every call checks bit 15 (&amp;H8000, ERR) of GlobalVars.ibsta, the NI-488.2 status word left by
''' the most recent call. Each check must therefore directly follow the call it guards.
''' </summary>
Module GPIBfunctions

#Region "Krohn-Hite-527"
    '/********************************************************************************************
    ' Initialize Krohn-Hite 527
    '
    '  Initialize the specified Krohn-Hite 527.
    '*********************************************************************************************/
    Public Function KrohnHite527_Initialize(ByRef KHNum As GlobalVars.KrohnHite527Type) As Short
        ' Returns the device handle on success and -1 on failure. An address of 0 counts as not
        ' configured and returns -1 without a message.
        Dim Result As Short = -1
        Dim KrohnHiteGPIBBrd As Short = 0 'Board Index (GPIB board at system address 0)

        If KHNum.GPIBAddress = 0 Then
            Return Result
        End If

        Dim Device As Short
        '  Set-up device on the GPIB
        Device = VBIB32.ildev(KrohnHiteGPIBBrd, KHNum.GPIBAddress, 0, 13, 1, 0)
        If Device < 0 Then
            MsgBox("Error opening KrohnHite527 at address " & KHNum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        ' Clear the KrohnHite527 
        VBIB32.ibclr(Device)
        If (GlobalVars.ibsta And &H8000) Then
            MsgBox("Error clearing KrohnHite527 at address " & KHNum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        ' Save the Device handle 
        KHNum.Device = Device
        Result = Device 'be successful
        Return Result

    End Function
    '/********************************************************************************************
    ' Set Krohn-Hite 527
    '
    ' Free-Form input sets a voltage given by a string to a particular
    ' device.
    '  the voltbox selected has to be selected by the devicenumber 
    '*********************************************************************************************/
    Public Function KrohnHite527_set_voltage(ByRef Voltage As Double, ByRef KHNum As GlobalVars.KrohnHite527Type) As Double
        ' Returns the voltage rounded to five decimals. Returns -999 if the value is out of range
        ' or the bus write or read fails.
        Dim WrtBuf As String = "" 'Write Buffer
        Dim ReadBuf As String 'Read Buffer
        Dim Result As Double = -999

        If ((Voltage > 1000.0#) Or (Voltage < -1000.0#)) Then
            MsgBox("Error: Voltage must be in the range of [-1000,+1000] !", MsgBoxStyle.Critical)
            Return Result
        End If

        ' The last digit of the command picks the range: 3 when |V| is above 100, 2 above 10, 1
        ' above 0.1, and 0 otherwise. Each branch scales |V| so that the range's full scale would
        ' be 1000000, one digit more than the six-digit field holds.
        If ((Voltage <= 1000.0#) And (Voltage > 100.0#)) Or ((Voltage >= -1000.0#) And (Voltage < -100.0#)) Then
            'upper range limit without the comma
            'CalibratorType = 30034
            If (Voltage = 1000.0#) Then
                ' An exact full-scale value would format to seven digits, so it is sent as a fixed
                ' string instead.
                WrtBuf = "+J000003"
            ElseIf (Voltage = -1000.0#) Then
                WrtBuf = "-J000003"
            ElseIf Voltage >= 0 Then
                ' Example: 250 V gives 250 * 1000 = 250000 and the command "+2500003".
                WrtBuf = "+" & VB6.Format(Voltage * 1000, "000000") & "3"
            Else
                WrtBuf = ""
                WrtBuf = "-" & VB6.Format(-1 * Voltage * 1000, "000000") & "3"
            End If
        ElseIf ((Voltage <= 100.0#) And (Voltage > 10.0#)) Or ((Voltage >= -100.0#) And (Voltage < -10.0#)) Then
            'upper range limit without the comma
            'CalibratorType = 30024
            If (Voltage = 100.0#) Then
                WrtBuf = "+J000002"
            ElseIf (Voltage = -100.0#) Then
                WrtBuf = "-J000002"
            ElseIf Voltage >= 0 Then
                ' Example: 25.5 V gives 25.5 * 10000 = 255000 and the command "+2550002".
                WrtBuf = "+" & VB6.Format(Voltage * 10000, "000000") & "2"
            Else
                WrtBuf = ""
                WrtBuf = "-" & VB6.Format(-1 * Voltage * 10000, "000000") & "2"
            End If
        ElseIf ((Voltage <= 10.0#) And (Voltage > 0.1)) Or ((Voltage >= -10.0#) And (Voltage < -0.1)) Then
            'upper range limit without the comma
            'CalibratorType = 30014
            If (Voltage = 10.0#) Then
                WrtBuf = "+J000001"
            ElseIf (Voltage = -10.0#) Then
                WrtBuf = "-J000001"
            ElseIf Voltage >= 0 Then
                ' Example: 2.5 V gives 2.5 * 100000 = 250000 and the command "+2500001".
                WrtBuf = "+" & VB6.Format(Voltage * 100000, "000000") & "1"
            Else
                WrtBuf = ""
                WrtBuf = "-" & VB6.Format(-1 * Voltage * 100000, "000000") & "1"
            End If
        ElseIf ((Voltage <= 0.1) And (Voltage >= -0.1)) Then
            'upper range limit without the comma
            'CalibratorType = 30004
            If (Voltage = 0.1) Then
                WrtBuf = "+J000000"
            ElseIf (Voltage = -0.1) Then
                WrtBuf = "-J000000"
            ElseIf (Voltage = 0) Then
                WrtBuf = "+0000000"
            ElseIf Voltage >= 0 Then
                ' Example: 0.05 V gives 0.05 * 10000000 = 500000 and the command "+5000000".
                WrtBuf = "+" & VB6.Format(Voltage * 10000000, "000000") & "0"
            Else
                WrtBuf = ""
                WrtBuf = "-" & VB6.Format(-1 * Voltage * 10000000, "000000") & "0"
            End If
        End If
        '  Send Ultra-Precision Calibrator to the previously set voltage 
        VBIB32.ibwrt(KHNum.Device, WrtBuf)
        ' The string is written twice; only the status of the second write is checked below.
        VBIB32.ibwrt(KHNum.Device, WrtBuf)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error writing to Krohn-Hite 527 voltage at address " & KHNum.GPIBAddress & "!  WrtBuf = " & "[" & WrtBuf & "]", MsgBoxStyle.Critical)
            Return Result
        End If

        ' Error check the set voltage 
        ReadBuf = Space(Len(WrtBuf))
        VBIB32.ibrd(KHNum.Device, ReadBuf)

        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error reading Krohn-Hite 527 voltage at address " & KHNum.GPIBAddress & "!  ReadBuf = " & "[" & ReadBuf & "]", MsgBoxStyle.Critical)
            Return Result
        End If

        ' A mismatch is reported but does not stop the function; Data is still updated and the
        ' voltage returned.
        If ReadBuf <> WrtBuf Then
            MsgBox("Error with Krohn-Hite 527 voltage at address " & KHNum.GPIBAddress & "!  ReadBuf[" & ReadBuf & "] != WrtBuf[" & WrtBuf & "]", MsgBoxStyle.Critical)
        End If

        '  Save information in the data buffer 
        KHNum.Data = Val(VB6.Format(Voltage, "###0.0####"))
        Result = Val(VB6.Format(Voltage, "#0.0####"))

        Return Result

    End Function
#End Region

#Region "HP-34401A"
    '/********************************************************************************************
    ' Initialize HP34401A
    '
    '  Initialize the specified HP 34401A
    '*********************************************************************************************/
    Public Function HP_34401A_Initialize(ByRef DMMANum As GlobalVars.HP34401AType) As Short
        ' Returns the handle or -1, like the other initializers; an address of 0 returns -1
        ' without a message.
        Dim Result As Short = -1
        Dim hp34401AGPIBBrd As Short
        Dim ReadBuffer As String

        hp34401AGPIBBrd = 0 'Board #0 index (GPIB board at system address 0)

        If DMMANum.GPIBAddress = 0 Then
            Return Result
        End If
        'Set-up device on the GPIB
        ProMathLib.Device = VBIB32.ildev(hp34401AGPIBBrd, DMMANum.GPIBAddress, 0, 13, 1, 0)
        If ProMathLib.Device < 0 Then
            MsgBox("Error opening HP34401A at address " & DMMANum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If

        ' The handle also goes into the shared ProMathLib.Device, which each call overwrites.
        DMMANum.Device = ProMathLib.Device

        'Clear the HP34401A 
        VBIB32.ibclr(DMMANum.Device)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error clearing HP34401A at address " & DMMANum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Save the Device handle 
        Result = DMMANum.Device
        Return Result

    End Function
    '/****************************************************************************
    ' Sets a HP34401A to measure DC Voltage,11 digits of resolution
    '
    ' DCV range of the HP 34401A.
    ' Resolution in Volts.
    '*****************************************************************************/

    Public Function HP_34401A_Select_Voltage(ByRef DMMANum As GlobalVars.HP34401AType) As Short
        ' Returns 1 once all four commands are accepted, or -1 at the first failed write.
        ' Selection is changed only on success.
        Dim ErrReturn As Short
        Dim i As Short
        Dim WrtCmd As String = "" 'Write Command Buffer
        Dim Result As Short = -1

        'Send Commands 
        For i = 1 To 4
            Select Case i

                Case 1
                    WrtCmd = "*CLS"  'Reset the INT Registers, Ev-Reg, and Err-Reg.

                Case 2
                    ' 10 V range with 0.00001 V resolution, i.e. 10 / 0.00001 = 1,000,000 counts.
                    WrtCmd = "CONF:VOLT:DC 10, 0.00001" '11 digits of resolution.

                Case 3
                    WrtCmd = "TRIG:SOUR IMM"

                Case 4
                    WrtCmd = "TRIG:DELAY 0.1" '100 milliseconds

            End Select

            VBIB32.ibwrt(DMMANum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then

                MsgBox("Error initializing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        Next i

        Result = 1  'be successful
        DMMANum.Selection = GPIBf.HP3458A_select.DCV
        HP_34401A_Select_Voltage = Result
    End Function


    '/****************************************************************************
    ' Sets a HP34401A to measure DC CURRENT
    '
    '
    '*****************************************************************************/
    Public Function HP_34401A_Select_Current(ByRef DMMANum As GlobalVars.HP34401AType) As Short
        ' Same sequence and return values as HP_34401A_Select_Voltage, but configures DC current
        ' with default range and resolution.
        Dim ErrReturn As Short
        Dim i As Short
        Dim WrtCmd As String = "" 'Write Command Buffer
        Dim Result As Short = -1

        'Send Commands 
        For i = 1 To 4
            Select Case i

                Case 1
                    WrtCmd = "*CLS"  'Reset the INT Registers, Ev-Reg, and Err-Reg.

                Case 2
                    WrtCmd = "CONF:CURR:DC DEF, DEF"

                Case 3
                    WrtCmd = "TRIG:SOUR IMM"

                Case 4
                    WrtCmd = "TRIG:DELAY 0.1" '100 milliseconds

            End Select

            VBIB32.ibwrt(DMMANum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then

                MsgBox("Error initializing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        Next i

        Result = 1  'be successful
        DMMANum.Selection = GPIBf.HP3458A_select.DCI
        HP_34401A_Select_Current = Result
    End Function


    '/**********************************************************
    ' Sets DMM to auto trigger mode
    '
    '***********************************************************/
    Public Function HP_34401A_TrigAuto(ByRef DMMANum As GlobalVars.HP34401AType)
        Dim ErrReturn As Short
        Dim WrtCmd As String  'Write Command Buffer
        ' Result is 0 on every path, so a failure shows only as a message box, not in the return
        ' value.
        Dim Result As Object = 0

        VBIB32.ibclr(DMMANum.Device)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error clearing HP 34401A!", MsgBoxStyle.Critical)
            Return Result
        End If

        'Send the command 
        WrtCmd = "TRIG:DEL 0"
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error Localizing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Return Result
        End If

        'Send the command 
        WrtCmd = "TRIG:COUN INF"
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error Localizing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Return Result
        End If

        'Send the command 
        WrtCmd = "TRIG:DEL:AUTO ON"
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error Localizing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Return Result
        End If

        ' INIT is sent last so that triggering starts with the count and delay settings above
        ' already in effect.
        WrtCmd = "INIT"
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error Localizing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        HP_34401A_TrigAuto = Result

    End Function

    Public Function HP_34401A_Local(ByRef DMMANum As GlobalVars.HP34401AType)
        Dim ErrReturn As Short
        ' Sends nothing to the instrument and always returns 0.
        Dim Result As Object = 0

        ErrReturn = 0 'Set Error back to 0
        MsgBox("This Command Doesn't Exist except in RS232 communication")
        HP_34401A_Local = Result
    End Function

    '/***************************************************************************
    ' Initiate and fetch a measurement from a DMM
    '
    '  DMMANum is the HP 34401A to read; the measured value is stored in its Data.
    '****************************************************************************/
    Public Function HP_34401A_Read(ByRef DMMANum As GlobalVars.HP34401AType) As Double
        ' Returns 0, the Double default, and leaves Data unchanged if the handle is -1 or the
        ' clear, a write or the read fails.
        Dim Result As Double
        Dim ErrReturn As Short 'return an error flag
        Dim WrtCmd As String = "" 'Write Command Buffer
        Dim ReadBuf As String = "" 'Read Buffer
        If DMMANum.Device = -1 Then
            Exit Function
        End If
        VBIB32.ibclr(DMMANum.Device)

        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error clearing HP 34401A!", MsgBoxStyle.Critical)
            Exit Function
        End If
        ' Initiate the measurement 
        WrtCmd = "INIT"
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error initializing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Exit Function
        End If

        '  Fetch value 
        WrtCmd = "FETC?"
        ' FETC? returns the readings taken after the preceding INIT, so INIT must be sent first.
        VBIB32.ibwrt(DMMANum.Device, WrtCmd)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error initializing HP34401A at address " & ErrReturn & "!", MsgBoxStyle.Critical)
            Exit Function
        End If

        '  Read value (18 characters) 
        ReadBuf = Space(18) 'count = 18
        VBIB32.ibrd(DMMANum.Device, ReadBuf)
        If ((GlobalVars.ibsta And &H8000) <> 0) Then
            MsgBox("Error reading HP34401A at address " & DMMANum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Exit Function
        End If
        ' An all-blank buffer is treated as over range and replaced by 999999, because CDbl of
        ' blanks would throw. Any other non-numeric reply still makes CDbl throw.
        If ReadBuf = "                  " Then 'over range
            ReadBuf = "999999"
        End If

        '  Save data 
        DMMANum.Data = CDbl(ReadBuf)
        Result = CDbl(ReadBuf)
        HP_34401A_Read = Result
    End Function
#End Region

#Region "HP 3245A"
    '/********************************************************************************************
    ' Initialize HP 3245A
    '
    '  Initialize the specified HP 3245A.
    '
    '********************************************************************************************/
    Public Function HP_3245A_Initialize(ByRef HP3245Anum As GlobalVars.HP3245AType) As Short
        ' Returns the handle or -1; an address of 0 returns -1 without a message.
        Dim Result As Short = -1
        Dim HP3245AGPIBBrd As Short = 0 'Board Index (GPIB board at system address 0)

        If HP3245Anum.GPIBAddress = 0 Then
            Return Result
        End If

        '  Initialize HP 3245A
        '  Set-up device on the GPIB
        Dim Device As Short
        Device = VBIB32.ildev(HP3245AGPIBBrd, HP3245Anum.GPIBAddress, 0, 13, 1, 0)
        If Device < 0 Then
            MsgBox("Error opening HP3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Clear the HP 3245A
        VBIB32.ibclr(Device)
        If (GlobalVars.ibsta And &H8000) Then
            MsgBox("Error clearing HP3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Save the Device Handle
        HP3245Anum.Device = Device

        '  Reset the 3245A.
        Dim WrtCmd As String = "RST"
        ' The status of the RST write is not checked; the handle is returned either way.
        VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)

        Result = Device  'be successful
        Return Result
    End Function
    '/********************************************************************************************
    ' Read/Modify HP 3245A Configuration
    '
    ' HP3245Anum     DMM Handle (integer).
    '
    ' Changes the output configuration settings of the HP3245A.  If the
    ' HP3245A is not reset (RST command) then the configuration of the
    ' unit is not changed as only the changes to the configuration are sent.
    '
    ' Resolution     Output resolution (DCRES) (1="HIGH")
    '
    ' Delay          Output Delay in seconds [0.00-ø]
    ' Autorange      Selects if autoranging should be turned on (1  "ON")
    ' Range          Output mode (RANGE) (0=10V, 3=32V, 4=100V)
    ' OutputImpedance Output Impedance in Ohms (IMP) (0=OFF, 50=50Ohms)
    '
    ' Places the current configuration settings into the data buffer
    '
    '
    '********************************************************************************************/
    Public Function HP_3245A_config(ByRef HP3245Anum As GlobalVars.HP3245AType, Optional ByRef Resolution As Short = 1, Optional ByRef Delay As Double = 0.04, Optional ByRef Autorange As Boolean = True, Optional ByRef Range As Short = 1, Optional ByRef OutputImpedance As Short = 0) As Double
        ' idata is never changed, so success returns 0 and any failed write returns -999.
        Dim idata As Object = 0.0#
        Dim Result As Double = -999
        Dim WrtCmd As String = "" 'Write Command Buffer

        '  Set DC Resolution (DCRES) 
        If Resolution = 1 Then
            WrtCmd = "DCRES " & "HIGH"
            VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then
                MsgBox("Error setting up DC RESOLUTION of HP_3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        End If
        ' Set Delay
        If Delay >= 0 Then
            ' Example: 0.04 sends "DELAY 0.04", while 0.125 is rounded to "DELAY 0.13".
            WrtCmd = "DELAY " & VB6.Format(Delay, "0.0#")
            VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then
                MsgBox("Error setting up DELAY of HP_3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        End If

        '  Set Autorange
        If Autorange Then
            WrtCmd = "ARANGE ON"
        Else
            WrtCmd = "ARANGE OFF"
        End If

        VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
        If (GlobalVars.ibsta And &H8000) Then
            MsgBox("Error setting up AUTORANGE of HP_3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Set Range: 1 sends AUTO, and 0, 3 and 4 the 10 V, 32 V and 100 V ranges.
        If Range = 1 Or Range = 0 Or Range = 3 Or Range = 4 Then
            WrtCmd = "RANGE " & Choose(Range + 1, "10", "AUTO", "", "32", "100")
            VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then
                MsgBox("Error setting up RANGE of HP_3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        End If
        '  Set Output Impedance 
        If OutputImpedance = 0 Or OutputImpedance = 50 Then
            WrtCmd = "IMP " & VB6.Format(OutputImpedance, "#0")

            VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
            If (GlobalVars.ibsta And &H8000) Then
                MsgBox("Error setting up OutputImpedance of HP_3245A at address " & HP3245Anum.GPIBAddress & "!", MsgBoxStyle.Critical)
                Return Result
            End If
        End If
        '  Save new information in the data buffer 
        HP3245Anum.Resolution = Resolution
        HP3245Anum.Delay = Delay
        HP3245Anum.Autorange = Autorange
        HP3245Anum.Range = Range
        HP3245Anum.OutputImpedance = OutputImpedance
        Result = Val(VB6.Format(idata, "#0.0####"))

        Return Result

    End Function
    '/********************************************************************************************
    ' Set HP 3245A Voltage
    '
    ' Sets the DC output voltage of the specified HP 3245A.
    '********************************************************************************************/
    Public Function HP_3245A_set_voltage(ByRef Voltage As Double, ByRef HP3245Anum As GlobalVars.HP3245AType) As Double
        Dim WrtCmd As String
        ' The voltage is rounded to six decimals before the range check. The accepted range is -10
        ' up to but not including 100. A failed write returns -999 without a message.
        Dim Result As Double = -999
        Dim TheVoltage As Double

        '  Round off voltage 
        TheVoltage = Val(VB6.Format(Voltage, "#0.0#####"))

        '  Check range 
        If TheVoltage >= 100 Or TheVoltage < -10 Then
            MsgBox("Error: Voltage must be in the range of [-10,+100] !", MsgBoxStyle.Critical)
            Return Result
        End If

        '  Save voltage 
        HP3245Anum.VoltageOut = TheVoltage

        ' VoltageOut already holds the rounded value here, so it stays set even if this write
        ' fails.
        WrtCmd = "APPLY DCV " & VB6.Format(TheVoltage, "#0.0#####")
        VBIB32.ibwrt(HP3245Anum.Device, WrtCmd)
        If (GlobalVars.ibsta And &H8000) Then
            Return Result
        End If

        ' On success VoltageOut is replaced by Voltage rounded to five decimals, e.g. 1.2345678
        ' becomes 1.23457.
        HP3245Anum.VoltageOut = Val(VB6.Format(Voltage, "#0.0####"))
        Result = Val(VB6.Format(Voltage, "#0.0####"))

        Return Result

    End Function
#End Region

#Region "VoltageCalibrator "
    Public Function DatronVoltbox_Initialize(ByRef VoltBoxNum As GlobalVars.VoltBoxType) As Short
        ' Returns the handle or -1; an address of 0 returns -1 without a message.
        Dim Result As Short = -1
        'local variables
        Dim DatronGPIBBrd As Short 'Datron  GPIB interface board
        Dim Device As Short 'Datron Voltbox GPIB interface board
        DatronGPIBBrd = 0 'Board Index (GPIB board at system address 0)
        If VoltBoxNum.GPIBAddress = 0 Then
            Return Result
        End If

        '  Initialize Datron Voltbox Calibrator
        '  Set up device on the GPIB
        Device = VBIB32.ildev(DatronGPIBBrd, VoltBoxNum.GPIBAddress, 0, 13, 1, 0)
        If Device < 0 Then
            MsgBox("Error opening Datron Voltbox at address " & VoltBoxNum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Clear the Datron Voltbox Calibrator
        VBIB32.ibclr(Device)
        If (GlobalVars.ibsta And &H8000) Then
            MsgBox("Error clearing Datron Voltbox at address " & VoltBoxNum.GPIBAddress & "!", MsgBoxStyle.Critical)
            Return Result
        End If
        '  Save the Device Handle
        VoltBoxNum.Device = Device
        Result = Device
        Return Result

    End Function

    Public Function DatronVoltbox_Configure(ByRef Voltage As Double, ByRef Funktion As Short, ByRef Ausgabegereich As Short, ByRef Ausgang As Short, ByRef VoltBoxNum As GlobalVars.VoltBoxType) As Double

        Dim WrtBuf As String 'Write Buffer
        Dim ValueVoltage As Double
        ' Any failed write returns -999 without a message.
        Dim Result As Double = -999

        'Send  function
        WrtBuf = "F" & VB6.Format(Funktion, "0") & "="
        ' Function, range and output are sent before the voltage is checked. A rejected voltage
        ' still leaves those three settings changed on the instrument.
        VBIB32.ibwrt(VoltBoxNum.Device, WrtBuf)
        If (GlobalVars.ibsta And &H8000) Then
            Return Result
        End If

        'Send range
        WrtBuf = "R" & VB6.Format(Ausgabegereich, "0") & "="
        VBIB32.ibwrt(VoltBoxNum.Device, WrtBuf)
        If (GlobalVars.ibsta And &H8000) Then
            Return Result
        End If

        'Send Output
        WrtBuf = "O" & VB6.Format(Ausgang, "0") & "="
        VBIB32.ibwrt(VoltBoxNum.Device, WrtBuf)
        If (GlobalVars.ibsta And &H8000) Then
            Return Result
        End If

        '  Round off Voltage
        ValueVoltage = Val(VB6.Format(Voltage, "##0.0####"))

        ' Check range 
        If ValueVoltage > 100 Or ValueVoltage < -10 Then
            ' Exactly 100 is accepted here, unlike in HP_3245A_set_voltage.
            MsgBox("Error: Voltage must be in the range of [-10,+100] !", MsgBoxStyle.Critical)
            Return Result
        End If

        'prepare the string data to be sent
        'for +-10V##.#######
        If ValueVoltage <= 10 Then
            ' Up to 10 V, including every negative value down to -10, six decimals are sent: -3.25
            ' becomes "M-3.250000=".
            WrtBuf = "M"
            If ValueVoltage >= 0 Then
            Else
                WrtBuf = WrtBuf & "-"
                ValueVoltage = ValueVoltage * -1
            End If
            WrtBuf = WrtBuf & VB6.Format(ValueVoltage, "0.000000") & "="
        ElseIf ValueVoltage > 10 And ValueVoltage <= 100 Then
            ' for +-100V  ###.######
            WrtBuf = "M"
            If ValueVoltage >= 0 Then
            Else
                WrtBuf = WrtBuf & "-"
                ValueVoltage = ValueVoltage * -1
            End If
            ' Above 10 V five decimals are sent: 25.5 becomes "M25.50000=" and 100 becomes
            ' "M100.00000=".
            WrtBuf = WrtBuf & VB6.Format(ValueVoltage, "00.00000") & "="
        End If

        ' Send  Voltage to the defined voltagebox
        VBIB32.ibwrt(VoltBoxNum.Device, WrtBuf)
        If (GlobalVars.ibsta And &H8000) Then
            Return Result
        End If

        '  Save output voltage in data buffer
        VoltBoxNum.Voltage = Val(VB6.Format(Voltage, "#0.0#####"))
        Result = Val(VB6.Format(Voltage, "#0.0####"))

        Return (Result)

    End Function

    Public Function DatronVoltbox_Local(ByRef VoltBoxNum As GlobalVars.VoltBoxType)
        ' Sends nothing and always returns 0.
        Dim Result As Object
        Result = 0
        Return (Result)
    End Function
#End Region

End Module
