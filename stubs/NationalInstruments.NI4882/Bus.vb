' Stand-in for the GPIB bench: the boards' buses and one simulated lab instrument per (board, address).
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace GpibSimulation

    ''' <summary>
    ''' Every GPIB board's bus. NI4882.Device and the program's VBIB32 calls both open instruments
    ''' here, so the same board and primary address reach the same instrument.
    ''' </summary>
    Public NotInheritable Class Bus

        ''' <summary>
        ''' The meter's input is wired to the output of the source at this address on its own
        ''' board: Calvirel #1 at its default address.
        ''' </summary>
        Public Const MeterInputAddress As Integer = 20

        Private Shared ReadOnly Instruments As New Dictionary(Of Integer, Instrument)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The instrument at a board and primary address, made on first use. Address 0 is the
        ''' board's own, so instruments sit at 1 to 30; a secondary address is 0 (none) or 96 to 126.
        ''' </summary>
        Public Shared Function Open(ByVal board As Integer, ByVal primaryAddress As Integer,
                                    Optional ByVal secondaryAddress As Integer = 0) As Instrument
            If board < 0 Then Throw New ArgumentOutOfRangeException("board", board, "No such GPIB board.")
            If primaryAddress < 1 Or primaryAddress > 30 Then
                Throw New ArgumentOutOfRangeException("primaryAddress", primaryAddress, "A GPIB instrument's primary address is 1 to 30.")
            End If
            If secondaryAddress <> 0 And (secondaryAddress < 96 Or secondaryAddress > 126) Then
                Throw New ArgumentOutOfRangeException("secondaryAddress", secondaryAddress, "A secondary address is 0 or 96 to 126.")
            End If
            SyncLock Instruments
                Dim key As Integer = board * 32 + primaryAddress
                If Not Instruments.ContainsKey(key) Then Instruments(key) = New Instrument(board, primaryAddress)
                Return Instruments(key)
            End SyncLock
        End Function

    End Class

    ''' <summary>One output of a triple supply: its set voltage, within Low to High, and current limit.</summary>
    Public Class Rail
        Public ReadOnly Low, High As Double
        Public Volts, AmpsLimit As Double

        Public Sub New(ByVal low As Double, ByVal high As Double)
            Me.Low = low
            Me.High = high
        End Sub
    End Class

    ''' <summary>
    ''' One instrument on the bus. It understands the commands of every instrument the program
    ''' drives (Calvirel source, HP3458A meter, HPE3631A supply, HP33120A generator, Datron
    ''' voltbox), keeps what it is told and answers queries from that. A query's reply waits until
    ''' it is read or the next command. A command it does not know, or an out-of-range supply
    ''' setting, is taken off the bus like any other and changes nothing.
    ''' </summary>
    Public Class Instrument
        Public ReadOnly Board, Address As Integer

        ' Calvirel source: output voltage; Local after "L" or go-to-local, until the next command.
        Public SourceVolts As Double
        Public Local As Boolean

        ' HP3458A meter: DCV or DCI.
        Public MeterFunction As String = "DCV"

        ' HPE3631A supply: its three rails, the one queries address, and the outputs switch (on at
        ' power-up).
        Public ReadOnly Rails As New Dictionary(Of String, Rail) From {
            {"P6V", New Rail(0, 6)}, {"P25V", New Rail(0, 25)}, {"N25V", New Rail(-25, 0)}}
        Public SelectedRail As String = "P6V"
        Public OutputsOn As Boolean = True

        ' HP33120A generator.
        Public Waveform As String = ""
        Public FrequencyHz, AmplitudeVpp, OffsetVolts As Double

        ' Datron voltbox: function, range and output codes, and voltage.
        Public VoltboxFunction, VoltboxRange, VoltboxOutput As Integer
        Public VoltboxVolts As Double

        Private Reply As String
        Private Found As Match

        Public Sub New(ByVal board As Integer, ByVal address As Integer)
            Me.Board = board
            Me.Address = address
        End Sub

        Public Sub Write(ByVal data As String)
            Dim c As String = data.Trim().ToUpperInvariant()
            Reply = Nothing
            Local = False

            If c = "L" Then
                Local = True
            ElseIf Fits(c, "V([12])([+-]\d{7})") Then
                ' Range 1 counts 10 µV steps, range 2 100 µV steps.
                SourceVolts = Arg(2) / If(Found.Groups(1).Value = "1", 100000.0, 10000.0)
            ElseIf c = "RESET" Then
                MeterFunction = "DCV"
            ElseIf c = "DCV" Or c = "DCI" Then
                MeterFunction = c
            ElseIf Fits(c, "(TRIG|RANGE|NPLC|AZERO|END) \w+") Then
                ' Meter trigger, range, speed and output settings: none changes a reading here.
            ElseIf Fits(c, "INST:SEL (P6V|P25V|N25V)") Then
                SelectedRail = Found.Groups(1).Value
            ElseIf Fits(c, "APPL (P6V|P25V|N25V),([^,]+),([^,]+)") Then
                Apply(Rails(Found.Groups(1).Value), Arg(2), Arg(3))
            ElseIf Fits(c, "OUTP:STAT (ON|OFF)") Then
                OutputsOn = (Found.Groups(1).Value = "ON")
            ElseIf c = "VOLT?" Then
                Reply = Number(Rails(SelectedRail).Volts)
            ElseIf c = "CURR?" Then
                Reply = Number(Rails(SelectedRail).AmpsLimit)
            ElseIf c = "MEAS:VOLT?" Then
                ' No load is modelled: a live rail reads its set voltage and its current limit.
                Reply = Number(If(OutputsOn, Rails(SelectedRail).Volts, 0))
            ElseIf c = "MEAS:CURR?" Then
                Reply = Number(If(OutputsOn, Rails(SelectedRail).AmpsLimit, 0))
            ElseIf Fits(c, "APPL:(SIN|SQU|TRI|RAMP|NOIS|DC|USER) ([\d.]+) (HZ|KHZ|MHZ), ([\d.]+) VPP, (-?[\d.]+)") Then
                Waveform = Found.Groups(1).Value
                FrequencyHz = Arg(2) * If(Found.Groups(3).Value = "HZ", 1.0, If(Found.Groups(3).Value = "KHZ", 1000.0, 1000000.0))
                AmplitudeVpp = Arg(4)
                OffsetVolts = Arg(5)
            ElseIf Fits(c, "([FRO])(\d+)=") Then
                If Found.Groups(1).Value = "F" Then VoltboxFunction = Arg(2)
                If Found.Groups(1).Value = "R" Then VoltboxRange = Arg(2)
                If Found.Groups(1).Value = "O" Then VoltboxOutput = Arg(2)
            ElseIf Fits(c, "M(-?[\d.]+)=") Then
                VoltboxVolts = Arg(1)
            End If
        End Sub

        ''' <summary>The pending reply, taken; with none, the read times out.</summary>
        Public Function Read() As String
            If Reply Is Nothing Then
                Throw New TimeoutException("GPIB board " & Board & ", address " & Address & ": nothing to read, timed out.")
            End If
            Read = Reply
            Reply = Nothing
        End Function

        ''' <summary>Device clear: an unread reply is dropped, settings stay.</summary>
        Public Sub Clear()
            Reply = Nothing
        End Sub

        ''' <summary>
        ''' Group execute trigger: the meter takes one reading of the source it is wired to. Its
        ''' current input has no current path here, so DCI reads 0.
        ''' </summary>
        Public Sub Trigger()
            Dim input As Double = 0
            If MeterFunction = "DCV" Then input = Bus.Open(Board, Bus.MeterInputAddress).SourceVolts
            Reply = Number(input)
        End Sub

        Public Sub GoToLocal()
            Local = True
        End Sub

        Private Sub Apply(ByVal rail As Rail, ByVal volts As Double, ByVal amps As Double)
            If volts >= rail.Low And volts <= rail.High And amps >= 0 And amps <= 5 Then
                rail.Volts = volts
                rail.AmpsLimit = amps
            End If
        End Sub

        Private Function Fits(ByVal command As String, ByVal pattern As String) As Boolean
            Found = Regex.Match(command, "^" & pattern & "$")
            Return Found.Success
        End Function

        Private Function Arg(ByVal group As Integer) As Double
            Return Val(Found.Groups(group).Value)
        End Function

        ''' <summary>A reading or setting as the instruments send it, e.g. "+2.50000000E+00" CR LF.</summary>
        Private Shared Function Number(ByVal value As Double) As String
            Return value.ToString("+0.00000000E+00;-0.00000000E+00", CultureInfo.InvariantCulture) & vbCrLf
        End Function

    End Class

End Namespace
