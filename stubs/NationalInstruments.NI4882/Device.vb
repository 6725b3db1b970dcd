' Stand-in for NationalInstruments.NI4882.Device (NI-488.2 GPIB library), over the simulated bus of Bus.vb.
Namespace NationalInstruments.NI4882

    ''' <summary>
    ''' One instrument on a GPIB board, reached through GpibSimulation.Bus, the same bus the
    ''' program's VBIB32 calls use. After Dispose every call throws ObjectDisposedException.
    ''' </summary>
    Public Class Device
        Inherits MarshalByRefObject
        Implements IDisposable

        Private ReadOnly Instrument As GpibSimulation.Instrument
        Private Disposed As Boolean

        ''' <summary>Throws ArgumentOutOfRangeException for an address no instrument can have.</summary>
        Public Sub New(ByVal boardNumber As Integer, ByVal primaryAddress As Integer, ByVal secondaryAddress As Integer)
            Instrument = GpibSimulation.Bus.Open(boardNumber, primaryAddress, secondaryAddress)
        End Sub

        Public Sub Clear()
            Live().Clear()
        End Sub

        Public Sub Write(ByVal data As String)
            Live().Write(data)
        End Sub

        ''' <summary>The instrument's pending reply; throws TimeoutException when it has none.</summary>
        Public Function ReadString() As String
            Return Live().Read()
        End Function

        Public Sub Trigger()
            Live().Trigger()
        End Sub

        Public Sub GoToLocal()
            Live().GoToLocal()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Disposed = True
        End Sub

        Private Function Live() As GpibSimulation.Instrument
            If Disposed Then Throw New ObjectDisposedException("Device")
            Return Instrument
        End Function

    End Class

End Namespace
