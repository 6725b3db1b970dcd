' Returns a GlobalVars.FunctionReturn whose fields start as a failure and are overwritten in
' order, ending with ErrCode 0.
Partial Module DataManagement

    ''' <summary>
    ''' Fills the data List with formatted image data
    ''' </summary>
    Public Function FillDataList(ByRef Scalar1 As DataManagement.ScaleType) As GlobalVars.FunctionReturn
#If Trace Then
      Trace.WriteLine("Entering DataManagement.FillDataList")
#End If
      With FillDataList
        ' The -1 error state is set first, so success is reported only once the final assignments
        ' run.
        .ErrCode = -1
        .ErrMessage = "error loading function"
        .FunctionName = "DataManagement.FillDataList()"

        .ErrMessage = "I dunno"

        ' Zero is the success code.
        .ErrCode = 0
        .ErrMessage = "Data List Filled"
      End With
    End Function
End Module
