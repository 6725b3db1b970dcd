''' <summary>
''' State and record types shared by every part of the program. Members are used both as
''' GlobalVars.X and unqualified.
''' </summary>
Friend Module GlobalVars

    ''' <summary>
    ''' What a data or register function hands back: ErrCode 0 is success, below 0 a failure.
    ''' </summary>
    Public Structure FunctionReturn
        Public FunctionName As String
        Public ErrMessage As String
        Public ErrCode As Integer
    End Structure

    Public Enum FunctionReturnStatus
        NOERROR = 0
        ErrFunctionHadUnexpectedError = -1
        ErrUserCancel = -2
    End Enum

    Public Structure KrohnHite527Type
        Public GPIBAddress As Short
        Public Device As Short
        Public Data As Double
    End Structure

    Public Structure HP34401AType
        Public GPIBAddress As Short
        ''' <summary>-1 while the meter is not open.</summary>
        Public Device As Short
        Public Selection As GPIBf.HP3458A_select
        Public Data As Double
    End Structure

    Public Structure HP3245AType
        Public GPIBAddress As Short
        Public Device As Short
        Public Resolution As Short
        Public Delay As Double
        Public Autorange As Boolean
        Public Range As Short
        Public OutputImpedance As Short
        Public VoltageOut As Double
    End Structure

    Public Structure VoltBoxType
        Public GPIBAddress As Short
        Public Device As Short
        Public Funktion As Short
        Public Ausgabegereich As Short
        Public Ausgang As Short
        Public Voltage As Double
    End Structure

    ''' <summary>The sixteen configuration bit boxes, CFGf (bit 15) to CFG0 (bit 0).</summary>
    Public Structure CFGRegisterSet
        Public CFGf, CFGe, CFGd, CFGc, CFGb, CFGa, CFG9, CFG8 As String
        Public CFG7, CFG6, CFG5, CFG4, CFG3, CFG2, CFG1, CFG0 As String
    End Structure

    ''' <summary>The FPGA timing fields: text boxes as text, combo boxes as SelectedIndex.</summary>
    Public Structure FPGARegisterSet
        Public ConvLowInt, ConvHighInt, CLKCountHigh, CLKCountLow, DclkHigh, DclkLow As String
        Public nDvalidIgnore, nDvalidRead, DclkWait, ClkCfgHigh, ClkCfgLow As String
        Public CONVLowWait, CONVHighWait As String
        Public ConvConfigCombo, DDCCLKConfigCombo, FormatCombo, ChannelCount As Integer
        Public DCLKConfigCombo, HardwareTriggerCombo, NonContSel As Integer
    End Structure

    ''' <summary>GPIB status word left by the last VBIB32 call; &amp;H8000 marks an error.</summary>
    Public ibsta As Integer

    Public LastFunction As FunctionReturn
    Public StoreCFG() As CFGRegisterSet
    Public StoreFPGA() As FPGARegisterSet

    Public DDCRegsOk As Boolean
    Public FPGARegsOk As Boolean
    Public GraphableData As Boolean
    Public PointDataAvailable As Boolean
    Public XilinxTakingData As Boolean
    Public ReadingDataFromXilinx As Boolean
    Public CustomerBoard As Boolean
    Public FirstLoad As Boolean
    Public RxOn As Boolean
    Public OVEN_LOOP_ACTIVE As Boolean
    Public Stopable As Boolean
    Public StopFlag As Boolean
    Public AskBeforeTrim As Boolean
    Public changeState As Boolean

    Public ConfigCount As Integer
    Public QuitAllVar As Integer

    Public VersionText As String
    Public InitialWorkingDir As String
    Public StartingDir As String
    Public TakeSaveDataPath As String = ""

    Public VoltBox1 As VoltBoxType
    Public FFTY() As ProMathLib.complex
    ' The program's preferences, as GenerateRandomData reads them: (0) part number, (1) number of
    ' parts, (5) points per set, (6) one channel's index, or negative for all channels.
    Public PreferenceValues() As String = {"232", "1", "", "", "", "1024", "-1"}

End Module
