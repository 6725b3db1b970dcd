<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DiagnosticForm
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
	Public WithEvents MemPB As System.Windows.Forms.ProgressBar
	Public WithEvents Text_ReadMemoryAddress As System.Windows.Forms.TextBox
	Public WithEvents WriteReadButton As System.Windows.Forms.Button
	Public WithEvents Text_MemoryReadBack As System.Windows.Forms.TextBox
	Public WithEvents Text_DataToWrite As System.Windows.Forms.TextBox
	Public WithEvents Text_MemoryAddress As System.Windows.Forms.TextBox
	Public WithEvents RunDDCCommTest As System.Windows.Forms.Button
	Public WithEvents RunRegisterTest As System.Windows.Forms.Button
	Public WithEvents RunMemoryTest As System.Windows.Forms.Button
	Public WithEvents ErrorList As System.Windows.Forms.ListBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DiagnosticForm))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MemPB = New System.Windows.Forms.ProgressBar()
        Me.Text_ReadMemoryAddress = New System.Windows.Forms.TextBox()
        Me.WriteReadButton = New System.Windows.Forms.Button()
        Me.Text_MemoryReadBack = New System.Windows.Forms.TextBox()
        Me.Text_DataToWrite = New System.Windows.Forms.TextBox()
        Me.Text_MemoryAddress = New System.Windows.Forms.TextBox()
        Me.RunDDCCommTest = New System.Windows.Forms.Button()
        Me.RunRegisterTest = New System.Windows.Forms.Button()
        Me.RunMemoryTest = New System.Windows.Forms.Button()
        Me.ErrorList = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'DiagnosticForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "FPGA Board Diagnostics"
        Me.ClientSize = New System.Drawing.Size(646, 363)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "DiagnosticForm"
        '
        'MemPB
        '
        Me.MemPB.Size = New System.Drawing.Size(484, 16)
        Me.MemPB.Location = New System.Drawing.Point(132, 327)
        Me.MemPB.TabIndex = 14
        Me.MemPB.Name = "MemPB"
        '
        'Text_ReadMemoryAddress
        '
        Me.Text_ReadMemoryAddress.AutoSize = False
        Me.Text_ReadMemoryAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text_ReadMemoryAddress.ForeColor = System.Drawing.Color.Blue
        Me.Text_ReadMemoryAddress.Size = New System.Drawing.Size(130, 19)
        Me.Text_ReadMemoryAddress.Location = New System.Drawing.Point(162, 243)
        Me.Text_ReadMemoryAddress.TabIndex = 11
        Me.Text_ReadMemoryAddress.Text = "0"
        Me.Text_ReadMemoryAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_ReadMemoryAddress.AcceptsReturn = True
        Me.Text_ReadMemoryAddress.BackColor = System.Drawing.SystemColors.Window
        Me.Text_ReadMemoryAddress.CausesValidation = True
        Me.Text_ReadMemoryAddress.Enabled = True
        Me.Text_ReadMemoryAddress.HideSelection = True
        Me.Text_ReadMemoryAddress.ReadOnly = False
        Me.Text_ReadMemoryAddress.MaxLength = 0
        Me.Text_ReadMemoryAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_ReadMemoryAddress.Multiline = False
        Me.Text_ReadMemoryAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_ReadMemoryAddress.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text_ReadMemoryAddress.TabStop = True
        Me.Text_ReadMemoryAddress.Visible = True
        Me.Text_ReadMemoryAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text_ReadMemoryAddress.Name = "Text_ReadMemoryAddress"
        '
        'WriteReadButton
        '
        Me.WriteReadButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WriteReadButton.Text = "Write/Read"
        Me.WriteReadButton.Size = New System.Drawing.Size(94, 61)
        Me.WriteReadButton.Location = New System.Drawing.Point(306, 234)
        Me.WriteReadButton.TabIndex = 10
        Me.WriteReadButton.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WriteReadButton.BackColor = System.Drawing.SystemColors.Control
        Me.WriteReadButton.CausesValidation = True
        Me.WriteReadButton.Enabled = True
        Me.WriteReadButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WriteReadButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.WriteReadButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WriteReadButton.TabStop = True
        Me.WriteReadButton.Name = "WriteReadButton"
        '
        'Text_MemoryReadBack
        '
        Me.Text_MemoryReadBack.AutoSize = False
        Me.Text_MemoryReadBack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text_MemoryReadBack.ForeColor = System.Drawing.Color.Blue
        Me.Text_MemoryReadBack.Size = New System.Drawing.Size(130, 19)
        Me.Text_MemoryReadBack.Location = New System.Drawing.Point(162, 291)
        Me.Text_MemoryReadBack.TabIndex = 8
        Me.Text_MemoryReadBack.Text = "0"
        Me.Text_MemoryReadBack.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_MemoryReadBack.AcceptsReturn = True
        Me.Text_MemoryReadBack.BackColor = System.Drawing.SystemColors.Window
        Me.Text_MemoryReadBack.CausesValidation = True
        Me.Text_MemoryReadBack.Enabled = True
        Me.Text_MemoryReadBack.HideSelection = True
        Me.Text_MemoryReadBack.ReadOnly = False
        Me.Text_MemoryReadBack.MaxLength = 0
        Me.Text_MemoryReadBack.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_MemoryReadBack.Multiline = False
        Me.Text_MemoryReadBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_MemoryReadBack.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text_MemoryReadBack.TabStop = True
        Me.Text_MemoryReadBack.Visible = True
        Me.Text_MemoryReadBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text_MemoryReadBack.Name = "Text_MemoryReadBack"
        '
        'Text_DataToWrite
        '
        Me.Text_DataToWrite.AutoSize = False
        Me.Text_DataToWrite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text_DataToWrite.Size = New System.Drawing.Size(130, 19)
        Me.Text_DataToWrite.Location = New System.Drawing.Point(162, 267)
        Me.Text_DataToWrite.TabIndex = 6
        Me.Text_DataToWrite.Text = "0"
        Me.Text_DataToWrite.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_DataToWrite.AcceptsReturn = True
        Me.Text_DataToWrite.BackColor = System.Drawing.SystemColors.Window
        Me.Text_DataToWrite.CausesValidation = True
        Me.Text_DataToWrite.Enabled = True
        Me.Text_DataToWrite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_DataToWrite.HideSelection = True
        Me.Text_DataToWrite.ReadOnly = False
        Me.Text_DataToWrite.MaxLength = 0
        Me.Text_DataToWrite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_DataToWrite.Multiline = False
        Me.Text_DataToWrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_DataToWrite.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text_DataToWrite.TabStop = True
        Me.Text_DataToWrite.Visible = True
        Me.Text_DataToWrite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text_DataToWrite.Name = "Text_DataToWrite"
        '
        'Text_MemoryAddress
        '
        Me.Text_MemoryAddress.AutoSize = False
        Me.Text_MemoryAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text_MemoryAddress.Size = New System.Drawing.Size(130, 19)
        Me.Text_MemoryAddress.Location = New System.Drawing.Point(162, 219)
        Me.Text_MemoryAddress.TabIndex = 4
        Me.Text_MemoryAddress.Text = "0"
        Me.Text_MemoryAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_MemoryAddress.AcceptsReturn = True
        Me.Text_MemoryAddress.BackColor = System.Drawing.SystemColors.Window
        Me.Text_MemoryAddress.CausesValidation = True
        Me.Text_MemoryAddress.Enabled = True
        Me.Text_MemoryAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_MemoryAddress.HideSelection = True
        Me.Text_MemoryAddress.ReadOnly = False
        Me.Text_MemoryAddress.MaxLength = 0
        Me.Text_MemoryAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_MemoryAddress.Multiline = False
        Me.Text_MemoryAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_MemoryAddress.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text_MemoryAddress.TabStop = True
        Me.Text_MemoryAddress.Visible = True
        Me.Text_MemoryAddress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text_MemoryAddress.Name = "Text_MemoryAddress"
        '
        'RunDDCCommTest
        '
        Me.RunDDCCommTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RunDDCCommTest.Text = "Run DDC Communication Test (try to take data)"
        Me.RunDDCCommTest.Enabled = False
        Me.RunDDCCommTest.Size = New System.Drawing.Size(166, 49)
        Me.RunDDCCommTest.Location = New System.Drawing.Point(456, 258)
        Me.RunDDCCommTest.TabIndex = 3
        Me.RunDDCCommTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunDDCCommTest.BackColor = System.Drawing.SystemColors.Control
        Me.RunDDCCommTest.CausesValidation = True
        Me.RunDDCCommTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunDDCCommTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunDDCCommTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunDDCCommTest.TabStop = True
        Me.RunDDCCommTest.Name = "RunDDCCommTest"
        '
        'RunRegisterTest
        '
        Me.RunRegisterTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RunRegisterTest.Text = "Run Register Test (just do a refresh all)"
        Me.RunRegisterTest.Enabled = False
        Me.RunRegisterTest.Size = New System.Drawing.Size(115, 49)
        Me.RunRegisterTest.Location = New System.Drawing.Point(486, 198)
        Me.RunRegisterTest.TabIndex = 2
        Me.RunRegisterTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunRegisterTest.BackColor = System.Drawing.SystemColors.Control
        Me.RunRegisterTest.CausesValidation = True
        Me.RunRegisterTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunRegisterTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunRegisterTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunRegisterTest.TabStop = True
        Me.RunRegisterTest.Name = "RunRegisterTest"
        '
        'RunMemoryTest
        '
        Me.RunMemoryTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RunMemoryTest.Text = "Run Memory Test"
        Me.RunMemoryTest.Size = New System.Drawing.Size(190, 46)
        Me.RunMemoryTest.Location = New System.Drawing.Point(60, 159)
        Me.RunMemoryTest.TabIndex = 1
        Me.RunMemoryTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunMemoryTest.BackColor = System.Drawing.SystemColors.Control
        Me.RunMemoryTest.CausesValidation = True
        Me.RunMemoryTest.Enabled = True
        Me.RunMemoryTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunMemoryTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunMemoryTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunMemoryTest.TabStop = True
        Me.RunMemoryTest.Name = "RunMemoryTest"
        '
        'ErrorList
        '
        Me.ErrorList.Size = New System.Drawing.Size(598, 137)
        Me.ErrorList.Location = New System.Drawing.Point(27, 15)
        Me.ErrorList.TabIndex = 0
        Me.ErrorList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ErrorList.BackColor = System.Drawing.SystemColors.Window
        Me.ErrorList.CausesValidation = True
        Me.ErrorList.Enabled = True
        Me.ErrorList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorList.IntegralHeight = True
        Me.ErrorList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ErrorList.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.ErrorList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ErrorList.Sorted = False
        Me.ErrorList.TabStop = True
        Me.ErrorList.Visible = True
        Me.ErrorList.MultiColumn = False
        Me.ErrorList.Name = "ErrorList"
        '
        'Label5
        '
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label5.Text = "Memory Test:"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.Location = New System.Drawing.Point(54, 327)
        Me.Label5.TabIndex = 13
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Enabled = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.UseMnemonic = True
        Me.Label5.Visible = True
        Me.Label5.AutoSize = False
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label4.Text = "Read Memory Address:"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.Location = New System.Drawing.Point(33, 246)
        Me.Label4.TabIndex = 12
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = False
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Text = "Data Read from Memory:"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.Location = New System.Drawing.Point(33, 294)
        Me.Label3.TabIndex = 9
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = False
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.Text = "Data to Write to Memory:"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.Location = New System.Drawing.Point(33, 270)
        Me.Label2.TabIndex = 7
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Text = "Write to Memory Address:"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.Location = New System.Drawing.Point(33, 222)
        Me.Label1.TabIndex = 5
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.Controls.Add(MemPB)
        Me.Controls.Add(Text_ReadMemoryAddress)
        Me.Controls.Add(WriteReadButton)
        Me.Controls.Add(Text_MemoryReadBack)
        Me.Controls.Add(Text_DataToWrite)
        Me.Controls.Add(Text_MemoryAddress)
        Me.Controls.Add(RunDDCCommTest)
        Me.Controls.Add(RunRegisterTest)
        Me.Controls.Add(RunMemoryTest)
        Me.Controls.Add(ErrorList)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
