Imports DDC264_Evaluation

Public Class StartTests
    <Fact>
    Public Sub MainOpensTheWindowTitledWithTheProgramName()
        ' Reading Ui.Main starts the program once; Run reads the title on its UI thread, which may
        ' add text after the name.
        Assert.StartsWith("DDC264 Evaluation", Ui.Run(Function() Ui.Main.Text))
    End Sub
End Class
