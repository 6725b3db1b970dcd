' Stand-in for NationalInstruments.NI4882.Device (NI-488.2 GPIB library). SKELETON.
Namespace NationalInstruments.NI4882
    Public Class Device
        Inherits MarshalByRefObject
        Implements IDisposable
        Public Sub New(ByVal boardNumber As Integer, ByVal primaryAddress As Byte, ByVal secondaryAddress As Byte)
        End Sub
        Public Sub Clear()
        End Sub
        Public Sub Write(ByVal data As String)
        End Sub
        Public Function ReadString() As String
            Return ""
        End Function
        Public Sub Trigger()
        End Sub
        Public Sub GoToLocal()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
