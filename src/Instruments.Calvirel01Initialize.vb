Partial Public Class Instruments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Initializes the Calvirel instrument on the GPIB bus and shows the result on its lamp. If
    ''' anything in here throws, neither color is set and the lamp keeps whatever color it had
    ''' before.
    ''' </summary>
    Public Sub Calvirel01Initialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calvirel01Initialize.Click
        Dim BoardNumber, DeviceAddress, PrimaryAddress, SecondaryAddress As Integer

        'Set the initialization address
        BoardNumber = 1
        ' Val reads only the leading number, so "5a" gives 5 and empty or non-numeric text gives
        ' 0. Int then drops any fraction, so "12.7" becomes 12. A result outside the Integer range
        ' throws OverflowException before the instrument is contacted. The primary address below
        ' is parsed the same way.
        DeviceAddress = Int(Val(GPIBBoardAddressText.Text))

        'Initialize the instrument
        PrimaryAddress = Int(Val(Calvirel01GPIBaddr.Text))
        SecondaryAddress = 0

        ' Only a return of exactly 1 turns the lamp lime. Every other return value turns it red.
        If (GPIBf.CalvirelInitialize(BoardNumber, DeviceAddress, PrimaryAddress, SecondaryAddress) = 1) Then
            Calvirel01Oval.FillColor = Color.Lime
        Else
            Calvirel01Oval.FillColor = Color.Red
        End If

    End Sub
End Class
