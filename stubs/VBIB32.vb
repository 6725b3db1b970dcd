' Stand-in for VBIB32, the traditional NI-488.2 GPIB calls. SKELETON.
Module VBIB32
    Public Function ildev(ByVal board As Integer, ByVal pad As Integer, ByVal sad As Integer, ByVal tmo As Integer, ByVal eot As Integer, ByVal eos As Integer) As Integer
        Return -1
    End Function
    Public Function ibclr(ByVal ud As Integer) As Integer
        Return 0
    End Function
    Public Function ibwrt(ByVal ud As Integer, ByVal buf As String) As Integer
        Return 0
    End Function
    Public Function ibrd(ByVal ud As Integer, ByRef buf As String) As Integer
        Return 0
    End Function
End Module
