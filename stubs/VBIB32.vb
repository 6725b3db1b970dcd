' Stand-in for VBIB32 (the traditional NI-488.2 GPIB calls), over the simulated bus that NI4882.Device uses.
''' <summary>
''' Each call leaves its status in GlobalVars.ibsta and returns it: ERR (&amp;H8000) on failure,
''' with TIMO when a read finds nothing to read; CMPL otherwise, with END after a read.
''' </summary>
Module VBIB32

    Private Const ErrBit As Integer = &H8000
    Private Const TimoBit As Integer = &H4000
    Private Const EndBit As Integer = &H2000
    Private Const CmplBit As Integer = &H100

    ''' <summary>The instruments opened by ildev; a handle is the index plus 1.</summary>
    Private ReadOnly Opened As New List(Of GpibSimulation.Instrument)

    ''' <summary>
    ''' A handle for the instrument at board, pad and sad, or -1. tmo, eot and eos set timing and
    ''' message ends, which the simulated bus has no use for.
    ''' </summary>
    Public Function ildev(ByVal board As Integer, ByVal pad As Integer, ByVal sad As Integer,
                          ByVal tmo As Integer, ByVal eot As Integer, ByVal eos As Integer) As Integer
        Try
            Opened.Add(GpibSimulation.Bus.Open(board, pad, sad))
        Catch ex As ArgumentOutOfRangeException
            Status(ErrBit Or CmplBit)
            Return -1
        End Try
        Status(CmplBit)
        Return Opened.Count
    End Function

    Public Function ibclr(ByVal ud As Integer) As Integer
        If Not IsOpen(ud) Then Return Status(ErrBit)
        Opened(ud - 1).Clear()
        Return Status(CmplBit)
    End Function

    Public Function ibwrt(ByVal ud As Integer, ByVal buf As String) As Integer
        If Not IsOpen(ud) Then Return Status(ErrBit)
        Opened(ud - 1).Write(buf)
        Return Status(CmplBit)
    End Function

    ''' <summary>buf gets the instrument's pending reply; it is left as it was on a failure.</summary>
    Public Function ibrd(ByVal ud As Integer, ByRef buf As String) As Integer
        If Not IsOpen(ud) Then Return Status(ErrBit)
        Try
            buf = Opened(ud - 1).Read()
        Catch ex As TimeoutException
            Return Status(ErrBit Or TimoBit Or CmplBit)
        End Try
        Return Status(EndBit Or CmplBit)
    End Function

    Private Function IsOpen(ByVal ud As Integer) As Boolean
        Return ud >= 1 And ud <= Opened.Count
    End Function

    Private Function Status(ByVal bits As Integer) As Integer
        GlobalVars.ibsta = bits
        Return bits
    End Function

End Module
