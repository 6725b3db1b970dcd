<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USBIO
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents SaveDataAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ExitForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents USBOutputList As System.Windows.Forms.ListBox
    Public WithEvents GetUSBDeviceDescriptors As System.Windows.Forms.Button
    Public WithEvents GetUSBEndPointDescriptors As System.Windows.Forms.Button
    Public WithEvents USBCombo As System.Windows.Forms.ComboBox
    Public WithEvents GetUSBInterfaceDescriptors As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SlowCapture As System.Windows.Forms.Button
    Public WithEvents clrdataoutlist As System.Windows.Forms.Button
    Public WithEvents send_recv As System.Windows.Forms.Button
    Public WithEvents DataOutList As System.Windows.Forms.ListBox
    Public WithEvents CaptureDataTrial As System.Windows.Forms.Button
    Public WithEvents EP6DataInText As System.Windows.Forms.TextBox
    Public WithEvents ReadInFromEndPoint6 As System.Windows.Forms.Button
    Public WithEvents EP2DataOutText As System.Windows.Forms.TextBox
    Public WithEvents SendOutToEndPoint2 As System.Windows.Forms.Button
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public USBCDSave As System.Windows.Forms.SaveFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveDataAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitForm = New System.Windows.Forms.ToolStripMenuItem
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.USBOutputList = New System.Windows.Forms.ListBox
        Me.GetUSBDeviceDescriptors = New System.Windows.Forms.Button
        Me.GetUSBEndPointDescriptors = New System.Windows.Forms.Button
        Me.USBCombo = New System.Windows.Forms.ComboBox
        Me.GetUSBInterfaceDescriptors = New System.Windows.Forms.Button
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.SlowCapture = New System.Windows.Forms.Button
        Me.clrdataoutlist = New System.Windows.Forms.Button
        Me.send_recv = New System.Windows.Forms.Button
        Me.DataOutList = New System.Windows.Forms.ListBox
        Me.CaptureDataTrial = New System.Windows.Forms.Button
        Me.EP6DataInText = New System.Windows.Forms.TextBox
        Me.ReadInFromEndPoint6 = New System.Windows.Forms.Button
        Me.EP2DataOutText = New System.Windows.Forms.TextBox
        Me.SendOutToEndPoint2 = New System.Windows.Forms.Button
        Me.StatusLabel = New System.Windows.Forms.Label
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.DriverStatus = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumDoubles = New System.Windows.Forms.TextBox
        Me.RequestDataButton = New System.Windows.Forms.Button
        Me.USBCDSave = New System.Windows.Forms.SaveFileDialog
        Me.PassArrayButton = New System.Windows.Forms.Button
        Me.MainMenu1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(641, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveDataAs, Me.ExitForm})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "File"
        '
        'SaveDataAs
        '
        Me.SaveDataAs.Name = "SaveDataAs"
        Me.SaveDataAs.Size = New System.Drawing.Size(162, 22)
        Me.SaveDataAs.Text = "Save Data As..."
        '
        'ExitForm
        '
        Me.ExitForm.Name = "ExitForm"
        Me.ExitForm.Size = New System.Drawing.Size(162, 22)
        Me.ExitForm.Text = "Exit"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(9, 33)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(604, 958)
        Me.SSTab1.TabIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me._SSTab1_TabPage0.Controls.Add(Me.USBOutputList)
        Me._SSTab1_TabPage0.Controls.Add(Me.GetUSBDeviceDescriptors)
        Me._SSTab1_TabPage0.Controls.Add(Me.GetUSBEndPointDescriptors)
        Me._SSTab1_TabPage0.Controls.Add(Me.USBCombo)
        Me._SSTab1_TabPage0.Controls.Add(Me.GetUSBInterfaceDescriptors)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(596, 932)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "USB Interface Selection"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 28)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Select USB Device to use:"
        '
        'USBOutputList
        '
        Me.USBOutputList.BackColor = System.Drawing.SystemColors.Window
        Me.USBOutputList.Cursor = System.Windows.Forms.Cursors.Default
        Me.USBOutputList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USBOutputList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.USBOutputList.ItemHeight = 14
        Me.USBOutputList.Location = New System.Drawing.Point(180, 45)
        Me.USBOutputList.Name = "USBOutputList"
        Me.USBOutputList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.USBOutputList.Size = New System.Drawing.Size(376, 256)
        Me.USBOutputList.TabIndex = 5
        '
        'GetUSBDeviceDescriptors
        '
        Me.GetUSBDeviceDescriptors.BackColor = System.Drawing.SystemColors.Control
        Me.GetUSBDeviceDescriptors.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetUSBDeviceDescriptors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetUSBDeviceDescriptors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetUSBDeviceDescriptors.Location = New System.Drawing.Point(6, 45)
        Me.GetUSBDeviceDescriptors.Name = "GetUSBDeviceDescriptors"
        Me.GetUSBDeviceDescriptors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetUSBDeviceDescriptors.Size = New System.Drawing.Size(160, 34)
        Me.GetUSBDeviceDescriptors.TabIndex = 1
        Me.GetUSBDeviceDescriptors.Text = "Get USB Device Descriptors"
        Me.GetUSBDeviceDescriptors.UseVisualStyleBackColor = False
        '
        'GetUSBEndPointDescriptors
        '
        Me.GetUSBEndPointDescriptors.BackColor = System.Drawing.SystemColors.Control
        Me.GetUSBEndPointDescriptors.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetUSBEndPointDescriptors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetUSBEndPointDescriptors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetUSBEndPointDescriptors.Location = New System.Drawing.Point(6, 171)
        Me.GetUSBEndPointDescriptors.Name = "GetUSBEndPointDescriptors"
        Me.GetUSBEndPointDescriptors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetUSBEndPointDescriptors.Size = New System.Drawing.Size(168, 42)
        Me.GetUSBEndPointDescriptors.TabIndex = 4
        Me.GetUSBEndPointDescriptors.Text = "Get USB EndPoint Descriptors ** doesn't work 100% **"
        Me.GetUSBEndPointDescriptors.UseVisualStyleBackColor = False
        '
        'USBCombo
        '
        Me.USBCombo.BackColor = System.Drawing.SystemColors.Window
        Me.USBCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.USBCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USBCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.USBCombo.Location = New System.Drawing.Point(110, 96)
        Me.USBCombo.Name = "USBCombo"
        Me.USBCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.USBCombo.Size = New System.Drawing.Size(59, 22)
        Me.USBCombo.TabIndex = 2
        Me.USBCombo.Text = "empty..."
        '
        'GetUSBInterfaceDescriptors
        '
        Me.GetUSBInterfaceDescriptors.BackColor = System.Drawing.SystemColors.Control
        Me.GetUSBInterfaceDescriptors.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetUSBInterfaceDescriptors.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetUSBInterfaceDescriptors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetUSBInterfaceDescriptors.Location = New System.Drawing.Point(9, 139)
        Me.GetUSBInterfaceDescriptors.Name = "GetUSBInterfaceDescriptors"
        Me.GetUSBInterfaceDescriptors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetUSBInterfaceDescriptors.Size = New System.Drawing.Size(165, 28)
        Me.GetUSBInterfaceDescriptors.TabIndex = 3
        Me.GetUSBInterfaceDescriptors.Text = "Get USB Interface Descriptors"
        Me.GetUSBInterfaceDescriptors.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.SlowCapture)
        Me._SSTab1_TabPage1.Controls.Add(Me.clrdataoutlist)
        Me._SSTab1_TabPage1.Controls.Add(Me.send_recv)
        Me._SSTab1_TabPage1.Controls.Add(Me.DataOutList)
        Me._SSTab1_TabPage1.Controls.Add(Me.CaptureDataTrial)
        Me._SSTab1_TabPage1.Controls.Add(Me.EP6DataInText)
        Me._SSTab1_TabPage1.Controls.Add(Me.ReadInFromEndPoint6)
        Me._SSTab1_TabPage1.Controls.Add(Me.EP2DataOutText)
        Me._SSTab1_TabPage1.Controls.Add(Me.SendOutToEndPoint2)
        Me._SSTab1_TabPage1.Controls.Add(Me.StatusLabel)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(596, 932)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Manual Tx/Rx to USB"
        Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
        '
        'SlowCapture
        '
        Me.SlowCapture.BackColor = System.Drawing.SystemColors.Control
        Me.SlowCapture.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlowCapture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlowCapture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlowCapture.Location = New System.Drawing.Point(30, 480)
        Me.SlowCapture.Name = "SlowCapture"
        Me.SlowCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlowCapture.Size = New System.Drawing.Size(124, 55)
        Me.SlowCapture.TabIndex = 16
        Me.SlowCapture.Text = "Slower Capture"
        Me.SlowCapture.UseVisualStyleBackColor = False
        '
        'clrdataoutlist
        '
        Me.clrdataoutlist.BackColor = System.Drawing.SystemColors.Control
        Me.clrdataoutlist.Cursor = System.Windows.Forms.Cursors.Default
        Me.clrdataoutlist.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clrdataoutlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clrdataoutlist.Location = New System.Drawing.Point(42, 396)
        Me.clrdataoutlist.Name = "clrdataoutlist"
        Me.clrdataoutlist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clrdataoutlist.Size = New System.Drawing.Size(91, 43)
        Me.clrdataoutlist.TabIndex = 15
        Me.clrdataoutlist.Text = "clear dataoutlist"
        Me.clrdataoutlist.UseVisualStyleBackColor = False
        '
        'send_recv
        '
        Me.send_recv.BackColor = System.Drawing.SystemColors.Control
        Me.send_recv.Cursor = System.Windows.Forms.Cursors.Default
        Me.send_recv.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.send_recv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.send_recv.Location = New System.Drawing.Point(30, 321)
        Me.send_recv.Name = "send_recv"
        Me.send_recv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.send_recv.Size = New System.Drawing.Size(100, 55)
        Me.send_recv.TabIndex = 14
        Me.send_recv.Text = "send, recv"
        Me.send_recv.UseVisualStyleBackColor = False
        '
        'DataOutList
        '
        Me.DataOutList.BackColor = System.Drawing.SystemColors.Window
        Me.DataOutList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataOutList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataOutList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DataOutList.ItemHeight = 14
        Me.DataOutList.Location = New System.Drawing.Point(177, 135)
        Me.DataOutList.Name = "DataOutList"
        Me.DataOutList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataOutList.Size = New System.Drawing.Size(376, 788)
        Me.DataOutList.TabIndex = 13
        '
        'CaptureDataTrial
        '
        Me.CaptureDataTrial.BackColor = System.Drawing.SystemColors.Control
        Me.CaptureDataTrial.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptureDataTrial.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptureDataTrial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptureDataTrial.Location = New System.Drawing.Point(24, 141)
        Me.CaptureDataTrial.Name = "CaptureDataTrial"
        Me.CaptureDataTrial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptureDataTrial.Size = New System.Drawing.Size(127, 73)
        Me.CaptureDataTrial.TabIndex = 12
        Me.CaptureDataTrial.Text = "Capture Data Trial"
        Me.CaptureDataTrial.UseVisualStyleBackColor = False
        '
        'EP6DataInText
        '
        Me.EP6DataInText.AcceptsReturn = True
        Me.EP6DataInText.BackColor = System.Drawing.SystemColors.Window
        Me.EP6DataInText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EP6DataInText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EP6DataInText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EP6DataInText.Location = New System.Drawing.Point(186, 93)
        Me.EP6DataInText.MaxLength = 0
        Me.EP6DataInText.Name = "EP6DataInText"
        Me.EP6DataInText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EP6DataInText.Size = New System.Drawing.Size(352, 20)
        Me.EP6DataInText.TabIndex = 9
        '
        'ReadInFromEndPoint6
        '
        Me.ReadInFromEndPoint6.BackColor = System.Drawing.SystemColors.Control
        Me.ReadInFromEndPoint6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReadInFromEndPoint6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadInFromEndPoint6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReadInFromEndPoint6.Location = New System.Drawing.Point(18, 84)
        Me.ReadInFromEndPoint6.Name = "ReadInFromEndPoint6"
        Me.ReadInFromEndPoint6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReadInFromEndPoint6.Size = New System.Drawing.Size(160, 37)
        Me.ReadInFromEndPoint6.TabIndex = 8
        Me.ReadInFromEndPoint6.Text = "Read In from EndPoint 6"
        Me.ReadInFromEndPoint6.UseVisualStyleBackColor = False
        '
        'EP2DataOutText
        '
        Me.EP2DataOutText.AcceptsReturn = True
        Me.EP2DataOutText.BackColor = System.Drawing.SystemColors.Window
        Me.EP2DataOutText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EP2DataOutText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EP2DataOutText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EP2DataOutText.Location = New System.Drawing.Point(21, 54)
        Me.EP2DataOutText.MaxLength = 0
        Me.EP2DataOutText.Name = "EP2DataOutText"
        Me.EP2DataOutText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EP2DataOutText.Size = New System.Drawing.Size(352, 20)
        Me.EP2DataOutText.TabIndex = 6
        Me.EP2DataOutText.Text = "0000 0000 1CAA 1DAA 1F00 1E00 0000 0000 1E01"
        '
        'SendOutToEndPoint2
        '
        Me.SendOutToEndPoint2.BackColor = System.Drawing.SystemColors.Control
        Me.SendOutToEndPoint2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SendOutToEndPoint2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendOutToEndPoint2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SendOutToEndPoint2.Location = New System.Drawing.Point(378, 45)
        Me.SendOutToEndPoint2.Name = "SendOutToEndPoint2"
        Me.SendOutToEndPoint2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SendOutToEndPoint2.Size = New System.Drawing.Size(160, 37)
        Me.SendOutToEndPoint2.TabIndex = 7
        Me.SendOutToEndPoint2.Text = "Send Out to EndPoint 2"
        Me.SendOutToEndPoint2.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Location = New System.Drawing.Point(18, 234)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(103, 61)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = "USB Status"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.PassArrayButton)
        Me._SSTab1_TabPage2.Controls.Add(Me.DriverStatus)
        Me._SSTab1_TabPage2.Controls.Add(Me.Label2)
        Me._SSTab1_TabPage2.Controls.Add(Me.NumDoubles)
        Me._SSTab1_TabPage2.Controls.Add(Me.RequestDataButton)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(596, 932)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Driver Work"
        Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
        '
        'DriverStatus
        '
        Me.DriverStatus.BackColor = System.Drawing.Color.LightGreen
        Me.DriverStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DriverStatus.Location = New System.Drawing.Point(9, 60)
        Me.DriverStatus.Name = "DriverStatus"
        Me.DriverStatus.Size = New System.Drawing.Size(302, 73)
        Me.DriverStatus.TabIndex = 3
        Me.DriverStatus.Text = "Driver Idle"
        Me.DriverStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(255, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Double"
        '
        'NumDoubles
        '
        Me.NumDoubles.Location = New System.Drawing.Point(146, 29)
        Me.NumDoubles.Name = "NumDoubles"
        Me.NumDoubles.Size = New System.Drawing.Size(104, 20)
        Me.NumDoubles.TabIndex = 1
        Me.NumDoubles.Text = "1024"
        Me.NumDoubles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RequestDataButton
        '
        Me.RequestDataButton.Location = New System.Drawing.Point(27, 27)
        Me.RequestDataButton.Name = "RequestDataButton"
        Me.RequestDataButton.Size = New System.Drawing.Size(90, 25)
        Me.RequestDataButton.TabIndex = 0
        Me.RequestDataButton.Text = "Request Data"
        Me.RequestDataButton.UseVisualStyleBackColor = True
        '
        'PassArrayButton
        '
        Me.PassArrayButton.Location = New System.Drawing.Point(6, 140)
        Me.PassArrayButton.Name = "PassArrayButton"
        Me.PassArrayButton.Size = New System.Drawing.Size(120, 31)
        Me.PassArrayButton.TabIndex = 4
        Me.PassArrayButton.Text = "Pass Array ()"
        Me.PassArrayButton.UseVisualStyleBackColor = True
        '
        'USBIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(641, 994)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(11, 49)
        Me.Name = "USBIO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "USB Setup"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DriverStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumDoubles As System.Windows.Forms.TextBox
    Friend WithEvents RequestDataButton As System.Windows.Forms.Button
    Friend WithEvents PassArrayButton As System.Windows.Forms.Button
#End Region
End Class
