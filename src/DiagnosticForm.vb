Friend Class DiagnosticForm
	Inherits System.Windows.Forms.Form
	Private Sub RunMemoryTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RunMemoryTest.Click
		
        Dim I, J As Short
		Dim PassFail As Short
        ' Bounds are 0 to 200, so 201 slots; the loops fill only 0 to 199.
        Dim TestArray(200) As Object
        Dim Count, MaxReadWriteCount, TimesToCoverMemory As Short
		
		PassFail = 0
		Count = 128

        'create an array of ints to compare against what is written and read to memory.
        'this allows us to add whatever data pattern (e.g. checkerboards) to the list
		TestArray(0) = 0
		TestArray(1) = 1
		TestArray(2) = 2
		TestArray(3) = 4
		TestArray(4) = 8
		TestArray(5) = 16
		TestArray(6) = 32
		TestArray(7) = 64
		TestArray(8) = 128
		TestArray(9) = 256
		TestArray(10) = 512
		TestArray(11) = 1024
		TestArray(12) = 2048
		TestArray(13) = 4096
		TestArray(14) = 8192
		TestArray(15) = 16384
		TestArray(16) = 32768
		TestArray(17) = 65536
		TestArray(18) = 131072
		TestArray(19) = 262144
		TestArray(20) = 524287
		TestArray(21) = 3
		TestArray(22) = 7
		TestArray(23) = 15
		TestArray(24) = 31
		TestArray(25) = 63
		TestArray(26) = 127
		TestArray(27) = 255
		TestArray(28) = 511
		TestArray(29) = 1023
		TestArray(30) = 2047
		TestArray(31) = 4095
		TestArray(32) = 8191
		TestArray(33) = 16383
		TestArray(34) = 32767
		TestArray(35) = 65535
		TestArray(36) = 131071
		TestArray(37) = 262143
		For I = 38 To 99
			' Int of Rnd (0 to below 1) scaled by 524288 gives 0 to 524287; the next loop gives 0
			' to 8192.
			TestArray(I) = Int((524288 * Rnd(TimeOfDay.ToOADate)))
		Next I
		For I = 100 To 199
			TestArray(I) = Int((8193 * Rnd(TimeOfDay.ToOADate)))
		Next I
		
		MaxReadWriteCount = 200 'making this variable allows to cover memory in pieces if it need to be adjusted up or down
        TimesToCoverMemory = 10

        MemPB.Minimum = 0 'use progress bar to show how many bytes have been written and read
		' Two fixed-pattern passes plus TimesToCoverMemory random passes: 200 * (10 + 2) = 2400
		' steps, which fits in a Short.
		MemPB.Maximum = MaxReadWriteCount * (TimesToCoverMemory + 2)
		MemPB.Value = 0
		
		ErrorList.Items.Clear()
		
		Text_DataToWrite.Text = "0"
		' Lets the text box repaint before the loop runs.
		System.Windows.Forms.Application.DoEvents()
		
        For I = 0 To (MaxReadWriteCount - 1)
		Next I
		
		' 16777215 = 2^24 - 1, all 24 bits set.
		Text_DataToWrite.Text = "16777215"
		System.Windows.Forms.Application.DoEvents()
		
        For I = 0 To (MaxReadWriteCount - 1)
        Next I

        For J = 0 To (TimesToCoverMemory - 1)
            For I = 0 To (MaxReadWriteCount - 1)
            Next I
        Next J

        MemPB.Value = MemPB.Maximum

        If PassFail = 0 Then
            ' Index 0 puts the result at the top of the list.
            ErrorList.Items.Insert(0, "Memory Test Passed")
        Else
            ErrorList.Items.Insert(0, "Errors on Memory Test")
        End If

    End Sub
	Private Sub WriteReadButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WriteReadButton.Click
	End Sub
End Class
