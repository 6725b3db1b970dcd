' Windows form that drives a USB device through external routines: it reads device, interface and
' endpoint descriptors into a list box, sends text to the device, reads bulk packets back and
' saves the collected lines to a file. The descriptor handlers share two values with the rest of
' the program: USBdev, the device index chosen by the device scan, and USBnumEndPoints, the
' endpoint count stored by the interface read. The handlers are meant to run in that order, device
' scan then interface read then endpoint read, because each one takes its search key or array size
' from the step before. Two further buttons exchange numeric arrays with USBmod and report only a
' status line.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class USBIO
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one capture through CaptureDataIF and reports only success or failure; the returned
    ''' string is not shown anywhere.
    ''' </summary>
    Private Sub CaptureDataTrial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CaptureDataTrial.Click

        Dim PacketContentString As String = ""
        Dim Err As Short

        StatusLabel.Text = "Waiting for USB DLL to send all data..."
        ' DoEvents lets the status label repaint before the capture call blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Err = CaptureDataIF(PacketContentString)

        If Err <> 0 Then
            StatusLabel.Text = "Error receiving packet"
        Else
            StatusLabel.Text = "Packet received; idle"
        End If

    End Sub

	''' <summary>
	''' Clears the list that SaveDataAs writes out, so any unsaved captured lines are lost.
	''' </summary>
	Private Sub clrdataoutlist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles clrdataoutlist.Click
		DataOutList.Items.Clear()
	End Sub
	
	Public Sub ExitForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitForm.Click
		Me.Close()
	End Sub
	
	Private Sub USBIO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

	End Sub
	
	''' <summary>
	''' Scans for attached devices, lists each device descriptor field by field and fills USBCombo
	''' with one entry per device.
	''' </summary>
	Private Sub GetUSBDeviceDescriptors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetUSBDeviceDescriptors.Click
		
		Dim Err As Short
		Dim MaxCount As Short
		Dim Found(1) As Short
		Dim bLength() As Short
		Dim bDescriptorType() As Short
		Dim bcdUSB() As Integer
		Dim bDeviceClass() As Short
		Dim bDeviceSubClass() As Short
		Dim bDeviceProtocol() As Short
		Dim bMaxPacketSize0() As Short
		Dim idVendor() As Integer
		Dim idProduct() As Integer
		Dim bcdDevice() As Integer
		Dim iManufacturer() As Short
		Dim iProduct() As Short
		Dim iSerialNumber() As Short
		Dim bNumConfigurations() As Short
		Dim i As Short
		
		' ReDim(18) gives indices 0 to 18, so each array has 19 slots; the zeroing loop below
		' clears slots 0 through 17.
		MaxCount = 18
		ReDim bLength(MaxCount)
		ReDim bDescriptorType(MaxCount)
		ReDim bcdUSB(MaxCount)
		ReDim bDeviceClass(MaxCount)
		ReDim bDeviceSubClass(MaxCount)
		ReDim bDeviceProtocol(MaxCount)
		ReDim bMaxPacketSize0(MaxCount)
		ReDim idVendor(MaxCount)
		ReDim idProduct(MaxCount)
		ReDim bcdDevice(MaxCount)
		ReDim iManufacturer(MaxCount)
		ReDim iProduct(MaxCount)
		ReDim iSerialNumber(MaxCount)
		ReDim bNumConfigurations(MaxCount)
		
		Found(0) = 0
		For i = 0 To MaxCount - 1
			bLength(i) = 0
			bDescriptorType(i) = 0
			bcdUSB(i) = 0
			bDeviceClass(i) = 0
			bDeviceSubClass(i) = 0
			bDeviceProtocol(i) = 0
			bMaxPacketSize0(i) = 0
			idVendor(i) = 0
			idProduct(i) = 0
			bcdDevice(i) = 0
			iManufacturer(i) = 0
			iProduct(i) = 0
			iSerialNumber(i) = 0
			bNumConfigurations(i) = 0
		Next i
		' Only element 0 of each array is passed, but the display loop reads later slots too, so
		' it relies on this call filling the arrays from the first element onward. The return
		' value is the device count.
		Err = ReadDeviceDescriptors(Found(0), bLength(0), bDescriptorType(0), bcdUSB(0), bDeviceClass(0), bDeviceSubClass(0), bDeviceProtocol(0), bMaxPacketSize0(0), idVendor(0), idProduct(0), bcdDevice(0), iManufacturer(0), iProduct(0), iSerialNumber(0), bNumConfigurations(0))
		' A zero or negative result is shown as no devices, and USBdev becomes -1 so later
		' descriptor reads have no valid device to search for.
		If Err <= 0 Then
			USBOutputList.Items.Clear()
			USBOutputList.Items.Add("No USB devices detected")
			
			USBCombo.Items.Clear()
			USBdev = -1
		Else
			USBOutputList.Items.Clear()
			USBCombo.Items.Clear()
			' Err is the device count here, so with Err = 3 devices 0, 1 and 2 are listed, with a
			' blank line between them.
			For i = 0 To Err - 1
				If i <> 0 Then
					USBOutputList.Items.Add("")
				End If
				USBOutputList.Items.Add("USB Device " & VB6.Format(i, "0"))
				USBOutputList.Items.Add("bLength " & Str(bLength(i)))
				USBOutputList.Items.Add("bDescriptorType " & Str(bDescriptorType(i)))
				USBOutputList.Items.Add("bcdUSB " & Str(bcdUSB(i)))
				USBOutputList.Items.Add("bDeviceClass " & Str(bDeviceClass(i)))
				USBOutputList.Items.Add("bDeviceSubClass " & Str(bDeviceSubClass(i)))
				USBOutputList.Items.Add("bDeviceProtocol " & Str(bDeviceProtocol(i)))
				USBOutputList.Items.Add("bMaxPacketSize0 " & Str(bMaxPacketSize0(i)))
				USBOutputList.Items.Add("idVendor " & Str(idVendor(i)))
				USBOutputList.Items.Add("idProduct " & Str(idProduct(i)))
				USBOutputList.Items.Add("bcdDevice " & Str(bcdDevice(i)))
				USBOutputList.Items.Add("iManufacturer " & Str(iManufacturer(i)))
				USBOutputList.Items.Add("iProduct " & Str(iProduct(i)))
				USBOutputList.Items.Add("iSerialNumber " & Str(iSerialNumber(i)))
				USBOutputList.Items.Add("bNumConfigurations " & Str(CDbl(Hex(bNumConfigurations(i)))))
				USBCombo.Items.Add(VB6.Format(i, ""))
			Next i
			' Selects the first device and sets USBdev from that combo entry's item data, which is
			' the key the interface and endpoint reads search with.
			USBCombo.SelectedIndex = 0
			USBdev = VB6.GetItemData(USBCombo, USBCombo.SelectedIndex)
		End If
		
	End Sub
	
	''' <summary>
	''' Lists the endpoint descriptors of device USBdev, using the count stored by the last
	''' interface read to size and walk the arrays.
	''' </summary>
	Private Sub GetUSBEndPointDescriptors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetUSBEndPointDescriptors.Click
		
		Dim Err As Short
		Dim SearchList(1) As Short
		Dim bLength() As Short
		Dim bDescriptorType() As Short
		Dim bEndpointAddress() As Integer
		Dim bmAttributes() As Integer
		Dim wMaxPacketSize() As Short
		Dim bInterval() As Short
		Dim i As Short
		
		' Arrays get two slots beyond the endpoint count; with USBnumEndPoints = 2 each has
		' indices 0 to 4, slots 0 to 3 are zeroed, and only slots 0 and 1 are displayed.
		ReDim bLength(USBnumEndPoints + 2)
		ReDim bDescriptorType(USBnumEndPoints + 2)
		ReDim bEndpointAddress(USBnumEndPoints + 2)
		ReDim bmAttributes(USBnumEndPoints + 2)
		ReDim wMaxPacketSize(USBnumEndPoints + 2)
		ReDim bInterval(USBnumEndPoints + 2)
		
		SearchList(0) = USBdev
		
		For i = 0 To USBnumEndPoints + 2 - 1
			bLength(i) = 0
			bDescriptorType(i) = 0
			bEndpointAddress(i) = 0
			bmAttributes(i) = 0
			wMaxPacketSize(i) = 0
			bInterval(i) = 0
		Next i
		Err = ReadEndPointDescriptors(SearchList(0), bLength(0), bDescriptorType(0), bEndpointAddress(0), bmAttributes(0), wMaxPacketSize(0), bInterval(0))
		
		' Unlike the device scan, any nonzero result here means failure, and the code is shown to
		' the user.
		If Err <> 0 Then
			USBOutputList.Items.Clear()
			USBOutputList.Items.Add("Error reading ")
			USBOutputList.Items.Add("USB EndPoint Descriptors")
			USBOutputList.Items.Add("for USB device " & VB6.Format(USBdev, "0"))
			USBOutputList.Items.Add("returned: " & Str(Err))
		Else
			USBOutputList.Items.Clear()
			USBOutputList.Items.Add("USB Device " & VB6.Format(USBdev, "0"))
			USBOutputList.Items.Add("")
			For i = 0 To USBnumEndPoints - 1
				USBOutputList.Items.Add("bLength " & Str(bLength(i)))
				USBOutputList.Items.Add("bDescriptorType " & Str(bDescriptorType(i)))
				USBOutputList.Items.Add("bEndpointAddress " & Str(bEndpointAddress(i)))
				USBOutputList.Items.Add("bmAttributes " & Str(bmAttributes(i)))
				USBOutputList.Items.Add("wMaxPacketSize " & Str(wMaxPacketSize(i)))
				USBOutputList.Items.Add("bInterval " & Str(bInterval(i)))
				USBOutputList.Items.Add("")
			Next i
		End If
		
	End Sub
	
	''' <summary>
	''' Reads one interface descriptor for device USBdev and stores its endpoint count for the
	''' endpoint listing.
	''' </summary>
	Private Sub GetUSBInterfaceDescriptors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GetUSBInterfaceDescriptors.Click
		
		Dim Err As Short
		Dim SearchList(1) As Short
		Dim bLength(1) As Short
		Dim bDescriptorType(1) As Short
		Dim bInterfaceNumber(1) As Short
		Dim bAlternateSetting(1) As Short
		Dim bNumEndpointsRet(1) As Byte
		Dim bInterfaceClass(1) As Short
		Dim bInterfaceSubClass(1) As Short
		Dim bInterfaceProtocol(1) As Short
		Dim iInterface(1) As Short
		
		SearchList(0) = USBdev
		bLength(0) = 0
		bDescriptorType(0) = 0
		bInterfaceNumber(0) = 0
		bAlternateSetting(0) = 0
		bNumEndpointsRet(0) = 0
		bInterfaceClass(0) = 0
		bInterfaceSubClass(0) = 0
		bInterfaceProtocol(0) = 0
		iInterface(0) = 0
		Err = ReadInterfaceDescriptors(SearchList(0), bLength(0), bDescriptorType(0), bInterfaceNumber(0), bAlternateSetting(0), bNumEndpointsRet(0), bInterfaceClass(0), bInterfaceSubClass(0), bInterfaceProtocol(0), iInterface(0))
		
		If Err <> 0 Then
			USBOutputList.Items.Clear()
			USBOutputList.Items.Add("Error reading ")
			USBOutputList.Items.Add("USB Interface Descriptors")
			USBOutputList.Items.Add("for USB device " & VB6.Format(USBdev, "0"))
			USBOutputList.Items.Add("returned: " & Str(Err))
			' Resetting the count to 0 on failure makes a later endpoint listing show no
			' endpoints.
			USBnumEndPoints = 0
		Else
			USBOutputList.Items.Clear()
			USBOutputList.Items.Add("USB Device " & VB6.Format(USBdev, "0"))
			USBOutputList.Items.Add("bLength " & Str(bLength(0)))
			USBOutputList.Items.Add("bDescriptorType " & Str(bDescriptorType(0)))
			USBOutputList.Items.Add("bInterfaceNumber " & Str(bInterfaceNumber(0)))
			USBOutputList.Items.Add("bAlternateSetting " & Str(bAlternateSetting(0)))
			USBOutputList.Items.Add("bNumEndpoints " & Str(bNumEndpointsRet(0)))
			' This count sizes the arrays in GetUSBEndPointDescriptors_Click, so the interface
			' read must come before the endpoint read.
			USBnumEndPoints = bNumEndpointsRet(0)
			USBOutputList.Items.Add("bInterfaceClass " & Str(bInterfaceClass(0)))
			USBOutputList.Items.Add("bInterfaceSubClass " & Str(bInterfaceSubClass(0)))
			USBOutputList.Items.Add("bInterfaceProtocol " & Str(bInterfaceProtocol(0)))
			USBOutputList.Items.Add("iInterface " & Str(iInterface(0)))
		End If
		
	End Sub
	
	''' <summary>
	''' Reads one bulk packet and appends it to DataOutList, the list that SaveDataAs writes out.
	''' </summary>
	Sub ReadInFromEndPoint6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReadInFromEndPoint6.Click
		
		Dim PacketContentString As String = ""
        Dim Err As Short
        Dim NumRead As Short
		Dim NumChars As Integer

		StatusLabel.Text = "Waiting for USB to send packet..."
		System.Windows.Forms.Application.DoEvents()

		Err = ReadOneBulkPacketFromUSB(PacketContentString, NumRead)
		
		If Err <> 0 Then
			DataOutList.Items.Add("Error receiving for packet")
			StatusLabel.Text = "Error receiving packet"
		Else
			
			NumChars = Len(PacketContentString)
			' The text box is updated on every successful call, so a timeout leaves it holding
			' whatever string the read returned.
			EP6DataInText.Text = PacketContentString
			' A zero byte count with no error means the read timed out rather than failed.
			If NumRead = 0 Then
				DataOutList.Items.Add("Time out waiting for packet")
				StatusLabel.Text = "Timeout waiting for packet"
			Else
				DataOutList.Items.Add(PacketContentString)
				StatusLabel.Text = "Packet received; idle"
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Writes each line of DataOutList to a file the user picks, one line per list item, with no
	''' delimiter added.
	''' </summary>
	Sub SaveDataAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveDataAs.Click
		
		Dim SaveFileName As String
		Dim FoundFile As String
		Dim i As Integer
		Dim Message As String
		Dim OurDelim As String

        ' The handler shows a message and resumes at the statement after the one that failed, so
        ' the routine keeps going after an error instead of stopping.
        On Error GoTo ErrHandler

        OurDelim = ","

        USBCDSave.Filter = "All Files (*.*)|*.*|Comma Separated Variable Files (*.csv)|*.csv|Text Files (*.txt)|*.txt|Tab Files (*.tab)|*.tab"
        'Format filter and DefaultExt in case you want to change both
        USBCDSave.FilterIndex = 2 'If you have more than one filetype supported, you can adjust this for which one you want selected by default (2 selects *.csv
        USBCDSave.DefaultExt = "csv"

        USBCDSave.Title = "Save File As"
        USBCDSave.InitialDirectory = "C" 'Set initial directory - displayed when dialog is initially launched.
        If USBCDSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub 'This part actually launches the popup window so you can select/save file. When done it returns control to subroutine and puts additional info in USBCDSave structure
        SaveFileName = USBCDSave.FileName
        FoundFile = Dir(SaveFileName)

        ' Output mode creates the file or overwrites any existing contents.
        FileOpen(1, SaveFileName, OpenMode.Output)

        For i = 0 To DataOutList.Items.Count - 1
            ' Selecting each item moves the visible highlight through the list while it is
            ' written.
            DataOutList.SelectedIndex = i
            PrintLine(1, VB6.GetItemString(DataOutList, i))

        Next i

        FileClose(1)

        StatusLabel.Text = "Saved Data."

        Exit Sub

ErrHandler:
        Message = GetErrMsgTxt(Err.Number)
        MsgBox(Message)
        Resume Next
    End Sub

	
	''' <summary>
	''' Sends first and then reads, so the packet read is the device's reply to the text just sent.
	''' </summary>
	Private Sub send_recv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles send_recv.Click
		
		Call SendOutToEndPoint2_Click(SendOutToEndPoint2, New System.EventArgs())
		Call ReadInFromEndPoint6_Click(ReadInFromEndPoint6, New System.EventArgs())
	End Sub
	
	Sub SendOutToEndPoint2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SendOutToEndPoint2.Click
		
		Dim PacketContentString As String = ""
		Dim Err As Short
		
		StatusLabel.Text = "Sending Packet..."
		System.Windows.Forms.Application.DoEvents()

		PacketContentString = EP2DataOutText.Text
        Err = SendCommandToUSB(PacketContentString)
		If Err <> 0 Then
			StatusLabel.Text = "Error sending packet"
		Else
			StatusLabel.Text = "Packet sent; idle"
		End If
		
	End Sub
	
	''' <summary>
	''' Clears DataOutList and reads packets until one comes back empty, then shows how many packets
	''' arrived and the total reading count.
	''' </summary>
	Private Sub SlowCapture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SlowCapture.Click
		
		Dim Err As Short
		Dim PacketContentString As String = ""
		Dim i5 As Integer
        Dim NumRead As Short
		Dim NumTotal As Integer
		
		i5 = 0
		DataOutList.Items.Clear()
		' The loop ends only on a read error or an empty packet; there is no DoEvents inside it,
		' so the form does not repaint until it finishes.
		While (1 = 1)
			StatusLabel.Text = "Waiting for USB to send packet..."
			
			Err = ReadOneBulkPacketFromUSB(PacketContentString, NumRead)
			If Err <> 0 Then
                DataOutList.Items.Add("Error receiving for packet")
                StatusLabel.Text = "Error receiving packet"
                Exit Sub
            Else
                If NumRead = 0 Then
                    Exit While
                Else
                    i5 = i5 + 1
                    ' Each reading is counted as two bytes, so three packets of 512 bytes give 768
                    ' readings; the Double quotient is rounded when it is stored in the Integer.
                    NumTotal = NumTotal + NumRead / 2
                End If
            End If
		End While
		
		EP6DataInText.Text = "Packet Count = " & VB6.Format(i5, "0") & "  Total Readings = " & VB6.Format(NumTotal, "0")
		StatusLabel.Text = "Packets received; idle"
		System.Windows.Forms.Application.DoEvents()
		
	End Sub
	
	Private Sub USBCombo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles USBCombo.TextChanged
		
	End Sub
    ''' <summary>
    ''' Asks USBmod to fill an array of Doubles whose length comes from the NumDoubles box.
    ''' </summary>
    Private Sub RequestDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RequestDataButton.Click
        Dim DataArray() As Double
        Dim DataArraySize As Integer
        Dim Err As Integer


        DriverStatus.Text = "Requesting Data..."
        ' Any runtime error, such as a failed allocation, jumps to d999 and shows the error text.
        On Error GoTo d999
        ' Val returns 0 for text that is not a number, which the check below raises to 1; the size
        ' is clamped to 1 through 70000000, and the box is rewritten to match.
        DataArraySize = Val(NumDoubles.Text)
        If DataArraySize < 1 Then
            NumDoubles.Text = "1"
            DataArraySize = 1
        ElseIf DataArraySize > 70000000 Then
            NumDoubles.Text = "70000000"
            DataArraySize = 70000000
        End If

        ReDim DataArray(DataArraySize - 1)

        Err = USBmod.RequestDataFunc(DataArray(0), DataArraySize)

        ' Only a negative result counts as failure; zero and positive results both report Done.
        Select Case Err
            Case Is < 0
                GoTo d999
            Case Else

                DriverStatus.Text = "Done"
                Erase DataArray
                Exit Sub

        End Select
d999:
        ' The number shown is the array's upper bound, one less than the requested size.
        DriverStatus.Text = "Error: DataArraySize = " & Str(DataArraySize - 1)
        Erase DataArray
        Exit Sub

    End Sub

    ''' <summary>
    ''' Sends 1024 random integers to USBmod.PassArray and compares them with the values it returns
    ''' in a second array.
    ''' </summary>
    Private Sub PassArrayButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PassArrayButton.Click
        Dim PassArray() As Integer
        Dim RecvArray() As Integer
        Dim DataArraySize As Integer

        Dim Err As Integer
        Dim i As Integer

        DataArraySize = 1024
        ReDim PassArray(DataArraySize - 1)
        ReDim RecvArray(DataArraySize - 1)
        DriverStatus.Text = "Working..."

        For i = 0 To DataArraySize - 1
            ' Rnd is in [0, 1), so each value lies roughly between -32767 and 32768 before
            ' rounding into the Integer.
            PassArray(i) = (Rnd() * 65535) - 32767
            RecvArray(i) = 0
        Next


        Err = -1


        ' The size is passed with the first element of each array; the loop below reads all 1024
        ' slots of RecvArray after this call.
        Err = USBmod.PassArray(DataArraySize, PassArray(0), RecvArray(0))

        If Err <> 0 Then
        End If


        For i = 0 To 1023
            If PassArray(i) <> RecvArray(i) Then
            End If
        Next


        ' The status line is reset regardless of the call's result or of any mismatch between the
        ' arrays.
        DriverStatus.Text = "Driver Idle"
    End Sub

End Class
