' Binds entry points of the native USB_IO_for_VB6.dll and wraps them in routines that send hex
' command strings to the device and turn incoming packets into comma-separated decimal text or
' integer arrays. Each transfer routine copies the module-level USBdev into a local array and
' passes its first element ByRef, so USBdev must be set before any of them is called.
' SendCommandToUSB sends four hex digits per interrupt transfer, the ReadOneBulkPacket functions
' each read one packet, and the two EndPoint6 helpers wrap the string readers. CaptureDataIF fills
' the shared USB_Arr_Data array and lists the readings on the USBIO form.
Imports Microsoft.VisualBasic.Compatibility

Module USBmod
	''' <summary>
	''' Device number handed to every transfer routine in this module; nothing here assigns it, so
	''' it must be set elsewhere before any send, read or capture is attempted.
	''' </summary>
	Public USBdev As Short
	Public USBnumEndPoints As Short
	''' <summary>
	''' CaptureDataIF discards and reallocates this array on each call and leaves the captured
	''' readings in it afterwards, so other code can read them until the next capture replaces them.
	''' </summary>
	Public USB_Arr_Data() As Integer 'Array that holds data from Data Capture.  
	
    'USB_IO_for_VB6.dll function definitions
	Declare Function ReadDeviceDescriptors Lib "USB_IO_for_VB6.dll" (ByRef Single_Element_Array_USB_Device As Short, ByRef Array_bLength As Short, ByRef Array_bDescriptorType As Short, ByRef Array_bcdUSB As Integer, ByRef Array_bDeviceClass As Short, ByRef Array_bDeviceSubClass As Short, ByRef Array_bDeviceProtocol As Short, ByRef Array_bMaxPacketSize0 As Short, ByRef Array_idVendor As Integer, ByRef Array_idProduct As Integer, ByRef Array_bcdDevice As Integer, ByRef Array_iManufacturer As Short, ByRef Array_iProduct As Short, ByRef Array_iSerialNumber As Short, ByRef Array_bNumConfigurations As Short) As Short
	Declare Function ReadInterfaceDescriptors Lib "USB_IO_for_VB6.dll" (ByRef Single_Element_Array_Device_Count As Short, ByRef Array_bLength As Short, ByRef Array_bDescriptorType As Short, ByRef Array_bInterfaceNumber As Short, ByRef Array_bAlternateSetting As Short, ByRef Array_bNumEndpoints As Byte, ByRef Array_bInterfaceClass As Short, ByRef Array_bInterfaceSubClass As Short, ByRef Array_bInterfaceProtocol As Short, ByRef Array_iInterface As Short) As Short
	Declare Function ReadEndPointDescriptors Lib "USB_IO_for_VB6.dll" (ByRef Single_Element_Array_Device_Count As Short, ByRef Array_bLength As Short, ByRef Array_bDescriptorType As Short, ByRef Array_bEndpointAddress As Integer, ByRef Array_bmAttributes As Integer, ByRef Array_wMaxPacketSize As Short, ByRef Array_bInterval As Short) As Short
    ''' <summary>
    ''' SendCommandToUSB calls this once per group of four hex digits, passing one digit value from
    ''' 0 to 15 in each of the four Short data arguments.
    ''' </summary>
    Declare Function XferINTDataOut Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, ByRef Array_Data01 As Short, ByRef Array_Data02 As Short, ByRef Array_Data03 As Short, ByRef Array_Data04 As Short) As Short
	''' <summary>
	''' The String arguments go as BSTR (a length and UTF-16 text), which Mono marshals both ways;
	''' the device takes one character a byte.
	''' </summary>
	Declare Function XferDataOut Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef Array_Data As String, ByRef Array_DataLen As Integer) As Short
    ''' <summary>
    ''' Callers pass a string pre-filled with spaces as the receive buffer and its length in
    ''' Array_DataLen; on return they treat Array_DataLen as the count of characters actually
    ''' received and use it to bound their loops.
    ''' </summary>
    Declare Function XferDataIn Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef Array_Data As String, ByRef Array_DataLen As Integer) As Short
    ''' <summary>
    ''' The Short buffer is passed by its first element; the readers here take only the even-indexed
    ''' elements, so the buffer must hold at least twice the count that comes back in Array_DataLen.
    ''' </summary>
    Declare Function XferINTDataIn Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, ByRef Array_Data As Short, ByRef Array_DataLen As Integer) As Short
	''' <summary>
	''' CaptureDataIF treats a negative result as an error code and any other result as one more
	''' than the number of packets transferred; the count argument goes in as the buffer capacity.
	''' </summary>
	Declare Function CaptureData Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, ByRef Array_Data As Integer, ByRef Array_DataCount As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef String0 As String) As Integer

    'Encryption funtions in case I ever need encryption.
    Declare Function xorString Lib "USB_IO_for_VB6.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef text As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef key As String) As Integer
    'Need the following for the C profiling functions:
    Declare Function FastDataCap Lib "USB_IO_for_VB6.dll" (ByRef AVGArr As Double, ByRef RMSArr As Double, ByRef P2PArr As Double, ByRef MAXArr As Double, ByRef MINArr As Double, ByVal ArrSize As Integer, ByVal Channels As Integer, ByVal nDVALIDReads As Integer) As Integer
    Declare Function FastAllDataCap Lib "USB_IO_for_VB6.dll" (ByRef AVGArr As Double, ByRef RMSArr As Double, ByRef P2PArr As Double, ByRef MAXArr As Double, ByRef MINArr As Double, ByVal ArrSize As Integer, ByVal Channels As Integer, ByVal nDVALIDReads As Integer, ByRef DataArray As Double, ByRef AllDataAorBfirst As Integer) As Integer

	Declare Function PassArray Lib "USB_IO_for_VB6.dll" (ByVal DataCount As Integer, ByRef DataIn As Integer, ByRef DataOut As Integer) As Integer

	Declare Function WriteFPGARegsC Lib "USB_IO_for_VB6.dll" (ByRef Array_USBdev As Short, ByVal DUTSelect As Integer, ByRef RegsIn As Integer, ByRef RegsOut As Integer, ByRef RegEnable As Integer) As Integer

    'RequestDataFunc is a function that Requests Data from DDC264 using Function Generator and External Micro Code via EP3.
    'Data is stored in the FPGAs DDC264 Interface FIFO until a bulk read is commanded.
    'Use RequestDataFunc to control data flow without needing to command the FuncGen each time. 
    Declare Function RequestDataFunc Lib "USB_IO_for_VB6.dll" (ByRef DataArr As Double, ByVal ArraySize As Integer) As Integer

    ''' <summary>
    ''' Packs hex digits into bytes, the first digit of each pair becoming the high nibble, and
    ''' sends the whole result in one XferDataOut call. Characters other than 0-9 and uppercase A-F
    ''' fall to Case Else and are skipped without breaking the pairing. Example: "1A3" becomes the
    ''' two characters with codes 0x1A and 0x30. Returns 0 when the transfer reports 0 and -3 for
    ''' any other code.
    ''' </summary>
    Public Function oldSendCommandToUSB(ByRef HexInputString As String) As Short
        Dim NumBytesToWrite As Double
        Dim ByteHi As Short
        Dim WriteStr As String
        Dim ArrCount(1) As Integer
        Dim HiDig As Boolean 'Flag indicating whether I have written the high order digit (nibble) of a nibble pair (byte)
        Dim CurrentHexDig As String
        Dim i As Short

        Dim retval As Short
        Dim DeviceToWrite(1) As Short

        oldSendCommandToUSB = -1
        WriteStr = ""

        HiDig = False
        ' Right(HexInputString, i) followed by Left(..., 1) picks the character at position Len -
        ' i + 1, so as i counts down the digits are visited from first to last.
        For i = Len(HexInputString) To 1 Step -1
            CurrentHexDig = Left(Right(HexInputString, i), 1)

            ' Each case either stores the digit in the upper four bits of ByteHi or, when a high
            ' nibble is already pending, adds the digit to it and appends the finished byte to
            ' WriteStr.
            Select Case CurrentHexDig
                Case "0"
                    If Not HiDig Then
                        ByteHi = &H0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H0) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "1"
                    If Not HiDig Then
                        ByteHi = &H10s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H1) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "2"
                    If Not HiDig Then
                        ByteHi = &H20s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H2) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "3"
                    If Not HiDig Then
                        ByteHi = &H30s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H3) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "4"
                    If Not HiDig Then
                        ByteHi = &H40s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H4) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "5"
                    If Not HiDig Then
                        ByteHi = &H50s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H5) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "6"
                    If Not HiDig Then
                        ByteHi = &H60s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H6) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "7"
                    If Not HiDig Then
                        ByteHi = &H70s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H7) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "8"
                    If Not HiDig Then
                        ByteHi = &H80s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H8) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "9"
                    If Not HiDig Then
                        ByteHi = &H90s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &H9) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "A"
                    If Not HiDig Then
                        ByteHi = &HA0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HA) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "B"
                    If Not HiDig Then
                        ByteHi = &HB0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HB) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "C"
                    If Not HiDig Then
                        ByteHi = &HC0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HC) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "D"
                    If Not HiDig Then
                        ByteHi = &HD0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HD) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "E"
                    If Not HiDig Then
                        ByteHi = &HE0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HE) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case "F"
                    If Not HiDig Then
                        ByteHi = &HF0s
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = True
                    Else
                        WriteStr = WriteStr & Chr(ByteHi + &HF) & ""
                        NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
                        HiDig = False
                    End If
                Case Else
            End Select
        Next i

        'Flush the last nibble if I have one
        If HiDig Then
            ' An odd number of hex digits leaves one pending high nibble; it is sent as a byte
            ' whose low nibble is zero.
            WriteStr = WriteStr & Chr(ByteHi + &H0) & ""
            NumBytesToWrite = NumBytesToWrite + 1 'Added Oct 30 09
            HiDig = False
        End If

        ' The length of WriteStr is the number of packed bytes, since each appended character
        ' carries one byte value from 0 to 255.
        ArrCount(0) = Len(WriteStr)
        DeviceToWrite(0) = USBdev
        retval = XferDataOut(DeviceToWrite(0), WriteStr, ArrCount(0))
        ' Any nonzero result from the DLL is collapsed into -3, so the caller does not see the
        ' specific code.
        If retval <> 0 Then
            'Transfer Failed, Return Failure Code
            oldSendCommandToUSB = -3
        Else
            oldSendCommandToUSB = 0
        End If

    End Function

    ''' <summary>
    ''' Splits the hex string into groups of four digits and sends each group as one XferINTDataOut
    ''' transfer, one digit in each of Reg0 to Reg3. Before each send, the first two digits select a
    ''' label and the group is echoed to USBoutput.List1 unless the label is "No Op". Example:
    ''' "1A2F" sends 1, 10, 2, 15 and logs "1 10 2 15 dclk_select". Stops at the first failing
    ''' transfer with -3, leaving earlier groups already sent; otherwise returns 0.
    ''' </summary>
    Public Function SendCommandToUSB(ByRef HexInputString As String) As Short
        'Variable Declarations Section
        'Declarations
        Dim ArrCount(1) As Short
        Dim DeviceToWrite(1) As Integer
        Dim Reg0(1) As Short
        Dim Reg1(1) As Short
        Dim Reg2(1) As Short
        Dim Reg3(1) As Short
        Dim retval As Short
        'Previously Initialized Locals
        Dim HiDig As Short
        Dim CurrentHexDig As String
        Dim i As Short

        SendCommandToUSB = -1

        ' HiDig counts the digits collected into the current group; its value 0 to 3 selects which
        ' of Reg0 to Reg3 receives the next digit, and it wraps to 0 after the fourth.
        HiDig = 0
        'Loop Thru InputString by looking at it one nibble at a time.  Start with lowest order nibble in string, then move to higher order nibbles.
        For i = Len(HexInputString) To 1 Step -1
            ' Same first-to-last walk as in oldSendCommandToUSB: each pass reads the character at
            ' position Len - i + 1.
            CurrentHexDig = Left(Right(HexInputString, i), 1)
            ' Characters outside 0-9 and uppercase A-F fall to Case Else and leave HiDig
            ' unchanged, so spaces or separators between digits do not shift the grouping.
            Select Case CurrentHexDig
                Case "0"
                    If HiDig = 0 Then
                        Reg0(0) = 0
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 0
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 0
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 0
                    End If
                    HiDig = HiDig + 1
                Case "1"
                    If HiDig = 0 Then
                        Reg0(0) = 1
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 1
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 1
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 1
                    End If
                    HiDig = HiDig + 1
                Case "2"
                    If HiDig = 0 Then
                        Reg0(0) = 2
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 2
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 2
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 2
                    End If
                    HiDig = HiDig + 1
                Case "3"
                    If HiDig = 0 Then
                        Reg0(0) = 3
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 3
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 3
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 3
                    End If
                    HiDig = HiDig + 1
                Case "4"
                    If HiDig = 0 Then
                        Reg0(0) = 4
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 4
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 4
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 4
                    End If
                    HiDig = HiDig + 1
                Case "5"
                    If HiDig = 0 Then
                        Reg0(0) = 5
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 5
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 5
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 5
                    End If
                    HiDig = HiDig + 1
                Case "6"
                    If HiDig = 0 Then
                        Reg0(0) = 6
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 6
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 6
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 6
                    End If
                    HiDig = HiDig + 1
                Case "7"
                    If HiDig = 0 Then
                        Reg0(0) = 7
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 7
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 7
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 7
                    End If
                    HiDig = HiDig + 1
                Case "8"
                    If HiDig = 0 Then
                        Reg0(0) = 8
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 8
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 8
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 8
                    End If
                    HiDig = HiDig + 1
                Case "9"
                    If HiDig = 0 Then
                        Reg0(0) = 9
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 9
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 9
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 9
                    End If
                    HiDig = HiDig + 1
                Case "A"
                    If HiDig = 0 Then
                        Reg0(0) = 10
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 10
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 10
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 10
                    End If
                    HiDig = HiDig + 1
                Case "B"
                    If HiDig = 0 Then
                        Reg0(0) = 11
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 11
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 11
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 11
                    End If
                    HiDig = HiDig + 1
                Case "C"
                    If HiDig = 0 Then
                        Reg0(0) = 12
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 12
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 12
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 12
                    End If
                    HiDig = HiDig + 1
                Case "D"
                    If HiDig = 0 Then
                        Reg0(0) = 13
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 13
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 13
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 13
                    End If
                    HiDig = HiDig + 1
                Case "E"
                    If HiDig = 0 Then
                        Reg0(0) = 14
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 14
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 14
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 14
                    End If
                    HiDig = HiDig + 1
                Case "F"
                    If HiDig = 0 Then
                        Reg0(0) = 15
                    End If
                    If HiDig = 1 Then
                        Reg1(0) = 15
                    End If
                    If HiDig = 2 Then
                        Reg2(0) = 15
                    End If
                    If HiDig = 3 Then
                        Reg3(0) = 15
                    End If
                    HiDig = HiDig + 1
                Case Else
            End Select
            ' A group is sent only when its fourth digit arrives, so one to three digits left over
            ' at the end of the string are decoded but never transmitted. Reg0 to Reg3 are not
            ' cleared between groups; each slot is overwritten before the next send.
            If HiDig = 4 Then
                'Load a packet number and set nibble counter back to 0
                HiDig = 0
                Dim msg As String
                msg = ""
                ' The label depends only on the first two digits of the group; pairs not listed
                ' here leave msg empty, and such groups are still logged with a blank label.
                If Reg0(0) = 0 And Reg1(0) = 0 Then msg = "No Op"
                If Reg0(0) = 0 And Reg1(0) = 1 Then msg = "LOAD_CONV_LOW_REG_MSB"
                If Reg0(0) = 0 And Reg1(0) = 2 Then msg = "LOAD_CONV_LOW_REG_MidB"
                If Reg0(0) = 0 And Reg1(0) = 3 Then msg = "LOAD_CONV_LOW_REG_LSB"
                If Reg0(0) = 0 And Reg1(0) = 4 Then msg = "LOAD_CONV_HIGH_REG_MSB"
                If Reg0(0) = 0 And Reg1(0) = 5 Then msg = "LOAD_CONV_HIGH_REG_MidB"
                If Reg0(0) = 0 And Reg1(0) = 6 Then msg = "LOAD_CONV_HIGH_REG_LSB"
                If Reg0(0) = 0 And Reg1(0) = 7 Then msg = "LOAD_DIVXCLK_REGS"
                If Reg0(0) = 0 And Reg1(0) = 8 Then msg = "LOAD_DDC_CLK_SEL"
                If Reg0(0) = 0 And Reg1(0) = 9 Then msg = "LOAD_CHANNELS_AND_FORMAT"
                If Reg0(0) = 0 And Reg1(0) = 10 Then msg = "LOAD_DIVXCLK_DATA_REGS"
                If Reg0(0) = 0 And Reg1(0) = 11 Then msg = "LOAD_DDC_DATA_CLK_SEL"
                If Reg0(0) = 0 And Reg1(0) = 12 Then msg = "LOAD_DVALIDS_TO_IGNORE"
                If Reg0(0) = 0 And Reg1(0) = 13 Then msg = "LOAD_DVALIDS_TO_CAPTURE_LSB"
                If Reg0(0) = 0 And Reg1(0) = 14 Then msg = "LOAD_DVALIDS_TO_CAPTURE_MidB"
                If Reg0(0) = 0 And Reg1(0) = 15 Then msg = "LOAD_DVALIDS_TO_CAPTURE_MSB"

                If Reg0(0) = 1 And Reg1(0) = 0 Then msg = "LOAD_START_CONVERSIONS"
                If Reg0(0) = 1 And Reg1(0) = 1 Then msg = "LOAD_CLK_CFG"
                If Reg0(0) = 1 And Reg1(0) = 2 Then msg = "LOAD_DIN_CFG"
                If Reg0(0) = 1 And Reg1(0) = 3 Then msg = "LOAD_DCLK_WAIT_COUNT_MSB_i"
                If Reg0(0) = 1 And Reg1(0) = 4 Then msg = "LOAD_DCLK_WAIT_COUNT_LSB_i"
                If Reg0(0) = 1 And Reg1(0) = 5 Then msg = "LOAD_DDC_RESETN"
                If Reg0(0) = 1 And Reg1(0) = 6 Then msg = "LOAD_HARDWARE_TRIGGER_EN_i"
                If Reg0(0) = 1 And Reg1(0) = 10 Then msg = "dclk_select"
                If Reg0(0) = 1 And Reg1(0) = 11 Then msg = "manual_clk"
                If Reg0(0) = 1 And Reg1(0) = 12 Then msg = "read_din_dfg_higher_bits"
                If Reg0(0) = 1 And Reg1(0) = 13 Then msg = "read_din_dfg_lower_bits"
                If Reg0(0) = 1 And Reg1(0) = 14 Then msg = "trigger"
                If Reg0(0) = 1 And Reg1(0) = 15 Then msg = "format_i"

                If Reg0(0) = 2 And Reg1(0) = 0 Then msg = "freq_div_data"
                If Reg0(0) = 2 And Reg1(0) = 2 Then msg = "DDC Daughter Card Select"
                If Reg0(0) = 2 And Reg1(0) = 3 Then msg = "RESERVED"
                If Reg0(0) = 2 And Reg1(0) = 4 Then msg = "RESERVED"
                If Reg0(0) = 2 And Reg1(0) = 5 Then msg = "RESERVED"
                If Reg0(0) = 2 And Reg1(0) = 6 Then msg = "RESERVED"

                If Reg0(0) = 13 And Reg1(0) = 0 Then msg = "LOAD_read_out_trigger"
                If Reg0(0) = 13 And Reg1(0) = 1 Then msg = "RESERVED"

                If Reg0(0) = 14 And Reg1(0) = 0 Then msg = "RESERVED"
                If Reg0(0) = 14 And Reg1(0) = 1 Then msg = "RESERVED"
                If Reg0(0) = 14 And Reg1(0) = 2 Then msg = "RESERVED"
                If Reg0(0) = 14 And Reg1(0) = 3 Then msg = "RESERVED"
                If Reg0(0) = 14 And Reg1(0) = 4 Then msg = "RESERVED"
                If Reg0(0) = 14 And Reg1(0) = 5 Then msg = "RESERVED"

                If Reg0(0) = 15 And Reg1(0) = 15 Then msg = "SOFT_FPGA_RESET"

                ' ArrCount(0) carries the device number here because XferINTDataOut takes its
                ' device argument as a Short.
                ArrCount(0) = USBdev
                ' A group whose first two digits are both 0 is still transmitted; only its log
                ' entry is suppressed.
                If msg <> "No Op" Then
                    USBoutput.List1.Items.Add(VB6.Format(Reg0(0), "0") & " " & VB6.Format(Reg1(0), "0") & " " & VB6.Format(Reg2(0), "0") & " " & VB6.Format(Reg3(0), "0") & " " & msg)
                End If
                retval = XferINTDataOut(ArrCount(0), Reg0(0), Reg1(0), Reg2(0), Reg3(0))
                If retval <> 0 Then
                    'Transfer Failed, Return Failure Code
                    SendCommandToUSB = -3
                    Exit Function
                End If
            End If
        Next i

        'Successful Completion, Return Success Code
        ArrCount = Nothing
        DeviceToWrite = Nothing
        Reg0 = Nothing
        Reg1 = Nothing
        Reg2 = Nothing
        Reg3 = Nothing
        SendCommandToUSB = 0

    End Function

    ''' <summary>
    ''' Reads up to 1024 characters with XferDataIn and returns their character codes in
    ''' HexOutputString as decimal numbers, each followed by a comma, with the count in OutputCount.
    ''' Example: two received bytes 5 and 200 give "5,200,". Any non-negative DLL code, including 1,
    ''' takes the success path and returns 0; a negative code is returned unchanged and leaves both
    ''' outputs untouched.
    ''' </summary>
    Public Function oldReadOneBulkPacketFromUSB(ByRef HexOutputString As String, ByRef OutputCount As Short) As Short
        Dim RetVal As Short
        Dim M As Integer
        Dim sStr As String
        Dim sChar As String
        Dim ArrDev(1) As Short
        Dim USBRead(1) As Integer
        Dim MaxCount As Integer

        'Temporarily use 1024 Max Count on Read
        USBRead(0) = 1024
        ' The string of spaces is the receive buffer, and its length must match the capacity
        ' passed in USBRead(0).
        sStr = Space(USBRead(0))

        ArrDev(0) = USBdev

        RetVal = XferDataIn(ArrDev(0), sStr, USBRead(0))
        If RetVal < 0 Then
            'Couldn't Get Data
        Else
            'Assume Data Transfer Successful
            OutputCount = USBRead(0)
            HexOutputString = ""
            MaxCount = 0
            For M = USBRead(0) To 1 Step -1
                ' Left(sStr, USBRead(0)) trims the buffer to the received count, and the
                ' Right/Left pair then picks position count - M + 1, so characters are read first
                ' to last.
                sChar = Left(Right(Left(sStr, USBRead(0)), M), 1)
                ' The code is written in decimal with format "0", not as hex digits.
                HexOutputString = (HexOutputString & VB6.Format(Asc(sChar), "0") & "")
                MaxCount = MaxCount + 1
                ' MaxCount is reset after every value, so the comma follows each number, including
                ' the last one.
                If MaxCount = 1 Then
                    HexOutputString = (HexOutputString & ",")
                    MaxCount = 0 'Reset it back to 0
                End If
            Next M
            'Set Return Value Accordingly
            oldReadOneBulkPacketFromUSB = 0
            Exit Function
        End If

        Select Case RetVal
            Case 1
                'Timed-out
            Case 0
                'Success
            Case -2
                'Could not open USB device.
            Case -10
                'Could not get read pipe.
            Case Else
        End Select

        'Transfer Failed, Return Failure Code
        oldReadOneBulkPacketFromUSB = RetVal
    End Function

    ''' <summary>
    ''' Requests up to 512 values with XferINTDataIn into a Short buffer and formats them into the
    ''' same comma-terminated decimal list as oldReadOneBulkPacketFromUSB, setting OutputCount to
    ''' the returned count. Example: a count of 3 with buffer elements 0, 2 and 4 holding 7, 9 and 4
    ''' yields "7,9,4,". Returns 0 for any non-negative DLL code and the DLL's negative code
    ''' otherwise, with the outputs left unchanged on failure.
    ''' </summary>
    Public Function ReadOneBulkPacketFromUSB(ByRef HexOutputString As String, ByRef OutputCount As Short) As Short
        Dim RetVal As Short
        Dim MaxArray As Integer
        Dim ArrDev(1) As Short
        Dim USBRead(1) As Integer
        Dim MaxCount As Integer
        ' Dim AryBulkData(4096) gives 4097 elements; a count of n needs index 2 * (n - 1), which
        ' is 1022 for the 512 requested.
        Dim AryBulkData(4096) As Short

        ' 512 is the number of values requested; XferINTDataIn overwrites USBRead(0) with the
        ' number returned, which then sets OutputCount and bounds the loop.
        USBRead(0) = 512
        ArrDev(0) = USBdev

        RetVal = XferINTDataIn(ArrDev(0), AryBulkData(0), USBRead(0))

        ' Only negative codes are treated as failures; a code of 1 takes the success path with
        ' whatever count the DLL left in USBRead(0).
        If RetVal < 0 Then
            'Couldn't Get Data
        Else
            'Assume Data Transfer Successful
            OutputCount = USBRead(0)
            HexOutputString = ""
            MaxCount = 0
            ' Only even indices are read, one value per two Short slots; a returned count of 0
            ' makes the upper bound -2, so the loop does nothing and the result is an empty
            ' string.
            For MaxArray = 0 To 2 * (USBRead(0) - 1) Step 2
                HexOutputString = (HexOutputString & VB6.Format(AryBulkData(MaxArray), "0") & "")
                MaxCount = MaxCount + 1
                If MaxCount = 1 Then
                    HexOutputString = (HexOutputString & ",")
                    MaxCount = 0 'Reset it back to 0
                End If
            Next MaxArray
            'Successful Completion, Return Success Code
            ReadOneBulkPacketFromUSB = 0
            ArrDev = New Short() {0}
            AryBulkData = New Short() {0}
            USBRead = New Integer() {0}
            ArrDev = Nothing
            AryBulkData = Nothing
            USBRead = Nothing
            ArrDev = Nothing
            AryBulkData = Nothing
            USBRead = Nothing
            RetVal = 0
            Exit Function
        End If

        Select Case RetVal
            Case 1
                'Timed-out
            Case 0
                'Success
            Case -2
                'Could not open USB device.
            Case -10
                'Could not get read pipe.
            Case Else
        End Select
        'Transfer Failed, Return Failure Code
        ReadOneBulkPacketFromUSB = RetVal
        ArrDev = New Short() {0}
        AryBulkData = New Short() {0}
        USBRead = New Integer() {0}
        ArrDev = Nothing
        AryBulkData = Nothing
        USBRead = Nothing
        ArrDev = Nothing
        AryBulkData = Nothing
        USBRead = Nothing
        RetVal = 0
    End Function

    ''' <summary>
    ''' Performs the same transfer as ReadOneBulkPacketFromUSB but copies the values into the
    ''' caller's USBOutputArray instead of building text. The caller must size USBOutputArray to
    ''' hold at least OutputCount elements, because indices 0 to OutputCount - 1 are written without
    ''' resizing. Returns 0 on any non-negative DLL code and the negative code otherwise.
    ''' </summary>
    Public Function ReadOneBulkPacketFromUSB2(ByRef USBOutputArray() As Integer, ByRef OutputCount As Short) As Short
        Dim RetVal As Short
        Dim MaxArray As Integer
        Dim ArrDev(1) As Short
        Dim USBRead(1) As Integer
        ' Dim AryBulkData(5000) gives 5001 elements, enough for returned counts up to 2501 when
        ' only even slots are read.
        Dim AryBulkData(5000) As Short

        USBRead(0) = 512
        ArrDev(0) = USBdev

        RetVal = XferINTDataIn(ArrDev(0), AryBulkData(0), USBRead(0))

        If RetVal < 0 Then
            'Couldn't Get Data
        Else
            'Assume Data Transfer Successful
            OutputCount = USBRead(0)
            For MaxArray = 0 To 2 * (USBRead(0) - 1) Step 2
                ' MaxArray is always even, so MaxArray / 2 is a whole number and converts exactly
                ' to the target index: buffer slot 2k lands in output slot k.
                USBOutputArray(MaxArray / 2) = (AryBulkData(MaxArray))
            Next MaxArray
            'Successful Completion, Return Success Code
            ArrDev = New Short() {0}
            AryBulkData = New Short() {0}
            USBRead = New Integer() {0}
            ArrDev = Nothing
            AryBulkData = Nothing
            USBRead = Nothing
            ArrDev = Nothing
            AryBulkData = Nothing
            USBRead = Nothing
            RetVal = 0
            ReadOneBulkPacketFromUSB2 = 0
            Exit Function
        End If

        Select Case RetVal
            Case 1
                'Timed-out
            Case 0
                'Success
            Case -2
                'Could not open USB device.
            Case -10
                'Could not get read pipe.
            Case Else
        End Select

        'Transfer Failed, Return Failure Code
        ReadOneBulkPacketFromUSB2 = RetVal
        ArrDev = New Short() {0}
        AryBulkData = New Short() {0}
        USBRead = New Integer() {0}
        ArrDev = Nothing
        AryBulkData = Nothing
        USBRead = Nothing
        ArrDev = Nothing
        AryBulkData = Nothing
        USBRead = Nothing
        RetVal = 0
    End Function

    ''' <summary>
    ''' Reads up to 1024 characters through XferDataIn and stores each character code in
    ''' USBOutputArray, one element per character, with the count in OutputCount. The caller must
    ''' size USBOutputArray for that many elements. Returns 0 on any non-negative DLL code and the
    ''' negative code otherwise, leaving the outputs untouched on failure.
    ''' </summary>
    Public Function oldReadOneBulkPacketFromUSB2(ByRef USBOutputArray() As Integer, ByRef OutputCount As Short) As Short
        Dim RetVal As Short
        Dim M As Integer
        Dim sNumStr As String
        Dim sChar As String
        Dim ArrDev(1) As Short
        Dim USBRead(1) As Integer
        Dim MaxArray As Integer

        USBRead(0) = 1024
        sNumStr = Space(USBRead(0))

        ArrDev(0) = USBdev
        RetVal = XferDataIn(ArrDev(0), sNumStr, USBRead(0))
        If RetVal < 0 Then
            'Couldn't Get Data
        Else
            'Assume Data Transfer Successful
            OutputCount = USBRead(0)
            MaxArray = 0
            For M = 0 To USBRead(0) - 1
                ' Right(..., count - M) then Left(..., 1) picks position M + 1; with a count of 3,
                ' M = 0 takes all three characters and keeps the first, so USBOutputArray(M) holds
                ' the code of the (M + 1)th received character.
                sChar = Left(Right(Left(sNumStr, USBRead(0)), USBRead(0) - M), 1)
                USBOutputArray(M) = Asc(sChar)
            Next M
            'Successful Completion, Return Success Code
            oldReadOneBulkPacketFromUSB2 = 0
            Exit Function
        End If

        Select Case RetVal
            Case 1
                'Timed-out
            Case 0
                'Success
            Case -2
                'Could not open USB device.
            Case -10
                'Could not get read pipe.
            Case Else
        End Select
        'Transfer Failed, Return Failure Code
        oldReadOneBulkPacketFromUSB2 = RetVal
    End Function

    ''' <summary>
    ''' Runs one CaptureData call into the shared USB_Arr_Data array, then lists every reading on
    ''' the USBIO form. On a negative DLL code it shows a message box naming the failure and returns
    ''' that code; otherwise it writes the packet summary, fills DataOutList and returns 0.
    ''' HexOutputString is written only on success, where it is set to "Done".
    ''' </summary>
    Public Function CaptureDataIF(ByRef HexOutputString As String) As Short
        Dim i As Integer
        Dim USBDataCnt() As Integer
        Dim DevToRead() As Short
        Dim retval As Short
        Dim MaxArray As Integer
        Dim MaxVal As Integer
        Dim ReadCmd As String

        ' MaxVal is both the capacity passed to CaptureData and the length of the ReadCmd buffer
        ' string.
        MaxVal = &H200000
        USB_Arr_Data = Nothing
        ReDim DevToRead(1)
        ' ReDim with MaxVal gives MaxVal + 1 elements, one more than the capacity reported to the
        ' DLL; earlier readings are not kept.
        ReDim USB_Arr_Data(MaxVal)
        ReDim USBDataCnt(1)

        CaptureDataIF = -1

        For MaxArray = 0 To MaxVal - 1
            USB_Arr_Data(MaxArray) = 0
        Next MaxArray
        ' USBDataCnt(0) goes in as the capacity and is read back below as the number of readings
        ' actually captured.
        USBDataCnt(0) = MaxVal

        DevToRead(0) = USBdev
        ReadCmd = Space(MaxVal)

        ' Passing USB_Arr_Data(0) ByRef hands the DLL the start of the array; the readings are
        ' later read from index 0 upward.
        retval = CaptureData(DevToRead(0), USB_Arr_Data(0), USBDataCnt(0), ReadCmd)
        If retval < 0 Then
            'Capture Failed, Return Failure Code
            CaptureDataIF = retval
            Select Case retval
                Case -5
                    MsgBox("Timed Out Writing 0x10FF To USB in CaptureDataIF")
                Case -6
                    MsgBox("Timed Out Writing 0x1000 To USB in CaptureDataIF")
                Case -2
                    MsgBox("Couldn't Open USB device in CaptureDataIF")
                Case -10
                    MsgBox("Couldn't open bulk endpoint for reading in CaptureDataIF")
                Case -13
                    MsgBox("returned -13 in CaptureDataIF")
                Case Else
                    MsgBox("Unknown Error in CaptureDataIF")
            End Select
        Else
            ' retval is read as packets plus one: a result of 5 displays 4 packets and an expected
            ' 128 * 4 = 512 readings, while i holds the count the DLL actually reported.
            i = USBDataCnt(0)
            My.Forms.USBIO.EP6DataInText.Text = "# Pkts xmited: " & Str(retval - 1) & "; Expected Reading Count: " & Str(128 * (retval - 1))
            My.Forms.USBIO.DataOutList.Items.Clear()
            My.Forms.USBIO.DataOutList.Items.Add("Actual Reading Count: " & Str(i))
            ' The header and blank line are always added, so the list has at least two entries and
            ' SelectedIndex = 0 below is valid even when no readings came back.
            My.Forms.USBIO.DataOutList.Items.Add("")

            ' One list entry per reading, index then value, so the list grows by the full reported
            ' count.
            For MaxArray = 0 To i - 1
                My.Forms.USBIO.DataOutList.Items.Add(Str(MaxArray) & " : " & Str(USB_Arr_Data(MaxArray)))
            Next MaxArray
            My.Forms.USBIO.DataOutList.SelectedIndex = 0
            HexOutputString = "Done"

            'Successful Completion, Return Success Code
            CaptureDataIF = 0
        End If
    End Function

    ''' <summary>
    ''' Converts a value from 0 to 255 into two uppercase hex digits in OutputStr by peeling off
    ''' bits from 128 down to 1 and mapping each group of four bits to a digit; the return value is
    ''' always 0. Example: 165 sets bits 7, 5, 2 and 0, giving 1010 = "A" and 0101 = "5", so
    ''' OutputStr becomes "A5". Negative inputs set no bits and give "00"; inputs above 255 can set
    ''' every bit, so 300 gives "FF".
    ''' </summary>
    Public Function INT2HEXbyte(ByRef InputInt As Short, ByRef OutputStr As String) As Object
        Dim Bit7 As Short
        Dim Bit6 As Short
        Dim Bit5 As Short
        Dim Bit4 As Short
        Dim Bit3 As Short
        Dim Bit2 As Short
        Dim Bit1 As Short
        Dim Bit0 As Short
        Dim TempInput As Short

        INT2HEXbyte = 0

        Bit7 = 0 'MSB
        Bit6 = 0
        Bit5 = 0
        Bit4 = 0
        Bit3 = 0
        Bit2 = 0
        Bit1 = 0
        Bit0 = 0 'LSB

        TempInput = InputInt
        ' Each step subtracts its bit weight at most once, so after the eight tests TempInput is 0
        ' for any input from 0 to 255.
        If TempInput > 127 Then Bit7 = 1 : TempInput = TempInput - 128
        If TempInput > 63 Then Bit6 = 1 : TempInput = TempInput - 64
        If TempInput > 31 Then Bit5 = 1 : TempInput = TempInput - 32
        If TempInput > 15 Then Bit4 = 1 : TempInput = TempInput - 16
        If TempInput > 7 Then Bit3 = 1 : TempInput = TempInput - 8
        If TempInput > 3 Then Bit2 = 1 : TempInput = TempInput - 4
        If TempInput > 1 Then Bit1 = 1 : TempInput = TempInput - 2
        If TempInput > 0 Then Bit0 = 1 : TempInput = TempInput - 1

        ' Exactly one of these sixteen tests matches, and it assigns OutputStr, replacing whatever
        ' the caller passed in.
        If Bit7 = 1 And Bit6 = 1 And Bit5 = 1 And Bit4 = 1 Then OutputStr = "F"
        If Bit7 = 1 And Bit6 = 1 And Bit5 = 1 And Bit4 = 0 Then OutputStr = "E"
        If Bit7 = 1 And Bit6 = 1 And Bit5 = 0 And Bit4 = 1 Then OutputStr = "D"
        If Bit7 = 1 And Bit6 = 1 And Bit5 = 0 And Bit4 = 0 Then OutputStr = "C"
        If Bit7 = 1 And Bit6 = 0 And Bit5 = 1 And Bit4 = 1 Then OutputStr = "B"
        If Bit7 = 1 And Bit6 = 0 And Bit5 = 1 And Bit4 = 0 Then OutputStr = "A"
        If Bit7 = 1 And Bit6 = 0 And Bit5 = 0 And Bit4 = 1 Then OutputStr = "9"
        If Bit7 = 1 And Bit6 = 0 And Bit5 = 0 And Bit4 = 0 Then OutputStr = "8"
        If Bit7 = 0 And Bit6 = 1 And Bit5 = 1 And Bit4 = 1 Then OutputStr = "7"
        If Bit7 = 0 And Bit6 = 1 And Bit5 = 1 And Bit4 = 0 Then OutputStr = "6"
        If Bit7 = 0 And Bit6 = 1 And Bit5 = 0 And Bit4 = 1 Then OutputStr = "5"
        If Bit7 = 0 And Bit6 = 1 And Bit5 = 0 And Bit4 = 0 Then OutputStr = "4"
        If Bit7 = 0 And Bit6 = 0 And Bit5 = 1 And Bit4 = 1 Then OutputStr = "3"
        If Bit7 = 0 And Bit6 = 0 And Bit5 = 1 And Bit4 = 0 Then OutputStr = "2"
        If Bit7 = 0 And Bit6 = 0 And Bit5 = 0 And Bit4 = 1 Then OutputStr = "1"
        If Bit7 = 0 And Bit6 = 0 And Bit5 = 0 And Bit4 = 0 Then OutputStr = "0"

        ' Exactly one of these sixteen tests matches and appends the low digit to the high digit
        ' set above.
        If Bit3 = 1 And Bit2 = 1 And Bit1 = 1 And Bit0 = 1 Then OutputStr = OutputStr & "F"
        If Bit3 = 1 And Bit2 = 1 And Bit1 = 1 And Bit0 = 0 Then OutputStr = OutputStr & "E"
        If Bit3 = 1 And Bit2 = 1 And Bit1 = 0 And Bit0 = 1 Then OutputStr = OutputStr & "D"
        If Bit3 = 1 And Bit2 = 1 And Bit1 = 0 And Bit0 = 0 Then OutputStr = OutputStr & "C"
        If Bit3 = 1 And Bit2 = 0 And Bit1 = 1 And Bit0 = 1 Then OutputStr = OutputStr & "B"
        If Bit3 = 1 And Bit2 = 0 And Bit1 = 1 And Bit0 = 0 Then OutputStr = OutputStr & "A"
        If Bit3 = 1 And Bit2 = 0 And Bit1 = 0 And Bit0 = 1 Then OutputStr = OutputStr & "9"
        If Bit3 = 1 And Bit2 = 0 And Bit1 = 0 And Bit0 = 0 Then OutputStr = OutputStr & "8"
        If Bit3 = 0 And Bit2 = 1 And Bit1 = 1 And Bit0 = 1 Then OutputStr = OutputStr & "7"
        If Bit3 = 0 And Bit2 = 1 And Bit1 = 1 And Bit0 = 0 Then OutputStr = OutputStr & "6"
        If Bit3 = 0 And Bit2 = 1 And Bit1 = 0 And Bit0 = 1 Then OutputStr = OutputStr & "5"
        If Bit3 = 0 And Bit2 = 1 And Bit1 = 0 And Bit0 = 0 Then OutputStr = OutputStr & "4"
        If Bit3 = 0 And Bit2 = 0 And Bit1 = 1 And Bit0 = 1 Then OutputStr = OutputStr & "3"
        If Bit3 = 0 And Bit2 = 0 And Bit1 = 1 And Bit0 = 0 Then OutputStr = OutputStr & "2"
        If Bit3 = 0 And Bit2 = 0 And Bit1 = 0 And Bit0 = 1 Then OutputStr = OutputStr & "1"
        If Bit3 = 0 And Bit2 = 0 And Bit1 = 0 And Bit0 = 0 Then OutputStr = OutputStr & "0"
    End Function

    ''' <summary>
    ''' Returns the comma-separated decimal text from oldReadOneBulkPacketFromUSB, or an empty
    ''' string when that call returns a nonzero code or reports zero values, so callers cannot tell
    ''' a failed read from an empty one.
    ''' </summary>
    Public Function oldReadOnePacketInFromEndPoint6() As String
        Dim retval As Short
        Dim MaxCount As Short
        Dim sStr As String
        Dim RdStr As String

        RdStr = ""
        sStr = ""
        ' RdStr starts empty because the reader leaves it untouched when the transfer fails.
        retval = oldReadOneBulkPacketFromUSB(RdStr, MaxCount)
        If retval <> 0 Then
        Else
            If MaxCount = 0 Then
                'No Data in First Data Packet
            Else
                sStr = RdStr
            End If
        End If

        oldReadOnePacketInFromEndPoint6 = sStr
    End Function

    ''' <summary>
    ''' Returns the comma-separated decimal text from ReadOneBulkPacketFromUSB, or an empty string
    ''' when that call returns a nonzero code or reports a count of 0.
    ''' </summary>
    Public Function ReadOnePacketInFromEndPoint6() As String
        Dim retval As Short
        Dim MaxCount As Short
        Dim sStr As String
        Dim RdStr As String

        RdStr = ""
        sStr = ""
        ' MaxCount receives OutputCount only on success; on failure it keeps its initial 0 and the
        ' empty result is returned.
        retval = ReadOneBulkPacketFromUSB(RdStr, MaxCount)
        If retval <> 0 Then
        Else
            If MaxCount = 0 Then
                'No Data in First Data Packet
            Else
                sStr = RdStr
            End If
        End If

        ReadOnePacketInFromEndPoint6 = sStr
        RdStr = Nothing
        retval = 0
        MaxCount = 0
    End Function

End Module
