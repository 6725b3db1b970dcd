<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class VoltBoxForm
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
	Public WithEvents SettlingTimeText As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents StatusList As System.Windows.Forms.ListBox
	Public WithEvents StatusFrame As System.Windows.Forms.GroupBox
	Public CDvColorOpen As System.Windows.Forms.OpenFileDialog
	Public CDvColorSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents _StatusBar1_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _StatusBar1_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
	Public WithEvents RunTest As System.Windows.Forms.Button
	Public WithEvents CancelTest As System.Windows.Forms.Button
	Public WithEvents ConfigureVoltbox As System.Windows.Forms.Button
	Public WithEvents InitializeVoltbox As System.Windows.Forms.Button
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents DCVinput As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents AdressenbereichText As System.Windows.Forms.TextBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents _AusgabeberichOpt_9 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_8 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_7 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_6 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_5 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_4 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_3 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_2 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgabeberichOpt_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _AusgangOpt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _AusgangOpt_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _FunktionOpt_5 As System.Windows.Forms.RadioButton
	Public WithEvents _FunktionOpt_4 As System.Windows.Forms.RadioButton
	Public WithEvents _FunktionOpt_3 As System.Windows.Forms.RadioButton
	Public WithEvents _FunktionOpt_2 As System.Windows.Forms.RadioButton
	Public WithEvents _FunktionOpt_1 As System.Windows.Forms.RadioButton
	Public WithEvents _FunktionOpt_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents AusgabeberichOpt As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents AusgangOpt As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents FunktionOpt As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(VoltBoxForm))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.SettlingTimeText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusFrame = New System.Windows.Forms.GroupBox()
        Me.StatusList = New System.Windows.Forms.ListBox()
        Me.CDvColorOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CDvColorSave = New System.Windows.Forms.SaveFileDialog()
        Me.StatusBar1 = New System.Windows.Forms.StatusStrip()
        Me._StatusBar1_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusBar1_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.RunTest = New System.Windows.Forms.Button()
        Me.CancelTest = New System.Windows.Forms.Button()
        Me.ConfigureVoltbox = New System.Windows.Forms.Button()
        Me.InitializeVoltbox = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.DCVinput = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.AdressenbereichText = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._AusgabeberichOpt_9 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_8 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_7 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_6 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_5 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_4 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_3 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_2 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_1 = New System.Windows.Forms.RadioButton()
        Me._AusgabeberichOpt_0 = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._AusgangOpt_1 = New System.Windows.Forms.RadioButton()
        Me._AusgangOpt_0 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._FunktionOpt_5 = New System.Windows.Forms.RadioButton()
        Me._FunktionOpt_4 = New System.Windows.Forms.RadioButton()
        Me._FunktionOpt_3 = New System.Windows.Forms.RadioButton()
        Me._FunktionOpt_2 = New System.Windows.Forms.RadioButton()
        Me._FunktionOpt_1 = New System.Windows.Forms.RadioButton()
        Me._FunktionOpt_0 = New System.Windows.Forms.RadioButton()
        Me.AusgabeberichOpt = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.AusgangOpt = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.FunktionOpt = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Frame7.SuspendLayout()
        Me.StatusFrame.SuspendLayout()
        Me.StatusBar1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        CType(Me.AusgabeberichOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AusgangOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FunktionOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Text = "Datron"
        Me.ClientSize = New System.Drawing.Size(631, 509)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "VoltBoxForm"
        Me.Frame7.Text = "Settling Time / Vereinbarende Zeit"


        Me.Frame7.Size = New System.Drawing.Size(202, 91)
        Me.Frame7.Location = New System.Drawing.Point(420, 201)
        Me.Frame7.TabIndex = 33
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Enabled = True
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Visible = True
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.Name = "Frame7"
        Me.SettlingTimeText.AutoSize = False
        Me.SettlingTimeText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SettlingTimeText.Size = New System.Drawing.Size(103, 19)
        Me.SettlingTimeText.Location = New System.Drawing.Point(27, 27)
        Me.SettlingTimeText.TabIndex = 34
        Me.SettlingTimeText.Text = "3.0"
        Me.SettlingTimeText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettlingTimeText.AcceptsReturn = True
        Me.SettlingTimeText.BackColor = System.Drawing.SystemColors.Window
        Me.SettlingTimeText.CausesValidation = True
        Me.SettlingTimeText.Enabled = True
        Me.SettlingTimeText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SettlingTimeText.HideSelection = True
        Me.SettlingTimeText.ReadOnly = False
        Me.SettlingTimeText.Maxlength = 0
        Me.SettlingTimeText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SettlingTimeText.MultiLine = False
        Me.SettlingTimeText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SettlingTimeText.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.SettlingTimeText.TabStop = True
        Me.SettlingTimeText.Visible = True
        Me.SettlingTimeText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SettlingTimeText.Name = "SettlingTimeText"
        Me.Label2.Text = "Seconds"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.Location = New System.Drawing.Point(135, 30)
        Me.Label2.TabIndex = 35
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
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
        Me.StatusFrame.Text = "Status"


        Me.StatusFrame.Size = New System.Drawing.Size(616, 184)
        Me.StatusFrame.Location = New System.Drawing.Point(6, 297)
        Me.StatusFrame.TabIndex = 31
        Me.StatusFrame.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusFrame.BackColor = System.Drawing.SystemColors.Control
        Me.StatusFrame.Enabled = True
        Me.StatusFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusFrame.Visible = True
        Me.StatusFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.StatusFrame.Name = "StatusFrame"
        Me.StatusList.Size = New System.Drawing.Size(604, 163)
        Me.StatusList.Location = New System.Drawing.Point(6, 15)
        Me.StatusList.TabIndex = 32
        Me.StatusList.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusList.BackColor = System.Drawing.SystemColors.Window
        Me.StatusList.CausesValidation = True
        Me.StatusList.Enabled = True
        Me.StatusList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StatusList.IntegralHeight = True
        Me.StatusList.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusList.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.StatusList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusList.Sorted = False
        Me.StatusList.TabStop = True
        Me.StatusList.Visible = True
        Me.StatusList.MultiColumn = False
        Me.StatusList.Name = "StatusList"
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Size = New System.Drawing.Size(631, 25)
        Me.StatusBar1.Location = New System.Drawing.Point(0, 484)
        Me.StatusBar1.TabIndex = 30
        Me.StatusBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Name = "StatusBar1"
        Me._StatusBar1_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._StatusBar1_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._StatusBar1_Panel1.Size = New System.Drawing.Size(201, 25)
        Me._StatusBar1_Panel1.Text = "http://translate.google.com/translate_t"
        Me._StatusBar1_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel1.AutoSize = False
        Me._StatusBar1_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._StatusBar1_Panel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._StatusBar1_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._StatusBar1_Panel2.Text = "status"
        Me._StatusBar1_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._StatusBar1_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._StatusBar1_Panel2.Size = New System.Drawing.Size(96, 25)
        Me._StatusBar1_Panel2.AutoSize = False
        Me.Frame6.Text = "Voltbox Commands"


        Me.Frame6.Size = New System.Drawing.Size(202, 190)
        Me.Frame6.Location = New System.Drawing.Point(420, 6)
        Me.Frame6.TabIndex = 26
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Enabled = True
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Visible = True
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.Name = "Frame6"
        Me.RunTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RunTest.Text = "Run Test / Test Beginnen"
        Me.RunTest.Size = New System.Drawing.Size(169, 34)
        Me.RunTest.Location = New System.Drawing.Point(15, 129)
        Me.RunTest.TabIndex = 36
        Me.RunTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunTest.BackColor = System.Drawing.SystemColors.Control
        Me.RunTest.CausesValidation = True
        Me.RunTest.Enabled = True
        Me.RunTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunTest.TabStop = True
        Me.RunTest.Name = "RunTest"
        Me.CancelTest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelTest.Text = "Stop Test"
        Me.CancelTest.Enabled = False
        Me.CancelTest.Size = New System.Drawing.Size(169, 34)
        Me.CancelTest.Location = New System.Drawing.Point(15, 93)
        Me.CancelTest.TabIndex = 29
        Me.CancelTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelTest.BackColor = System.Drawing.SystemColors.Control
        Me.CancelTest.CausesValidation = True
        Me.CancelTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelTest.TabStop = True
        Me.CancelTest.Name = "CancelTest"
        Me.ConfigureVoltbox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ConfigureVoltbox.Text = "Configure Voltbox / Zusammenbauen"
        Me.ConfigureVoltbox.Size = New System.Drawing.Size(169, 34)
        Me.ConfigureVoltbox.Location = New System.Drawing.Point(15, 57)
        Me.ConfigureVoltbox.TabIndex = 28
        Me.ConfigureVoltbox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigureVoltbox.BackColor = System.Drawing.SystemColors.Control
        Me.ConfigureVoltbox.CausesValidation = True
        Me.ConfigureVoltbox.Enabled = True
        Me.ConfigureVoltbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfigureVoltbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfigureVoltbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfigureVoltbox.TabStop = True
        Me.ConfigureVoltbox.Name = "ConfigureVoltbox"
        Me.InitializeVoltbox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.InitializeVoltbox.Text = "Initialize Voltbox / Initialisieren"
        Me.InitializeVoltbox.Size = New System.Drawing.Size(169, 34)
        Me.InitializeVoltbox.Location = New System.Drawing.Point(15, 21)
        Me.InitializeVoltbox.TabIndex = 27
        Me.InitializeVoltbox.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitializeVoltbox.BackColor = System.Drawing.SystemColors.Control
        Me.InitializeVoltbox.CausesValidation = True
        Me.InitializeVoltbox.Enabled = True
        Me.InitializeVoltbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InitializeVoltbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.InitializeVoltbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InitializeVoltbox.TabStop = True
        Me.InitializeVoltbox.Name = "InitializeVoltbox"
        Me.Frame5.Text = "DCV (Gleichspannung)"


        Me.Frame5.Size = New System.Drawing.Size(202, 61)
        Me.Frame5.Location = New System.Drawing.Point(6, 231)
        Me.Frame5.TabIndex = 23
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Enabled = True
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Visible = True
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.Name = "Frame5"
        Me.DCVinput.AutoSize = False
        Me.DCVinput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DCVinput.Size = New System.Drawing.Size(103, 19)
        Me.DCVinput.Location = New System.Drawing.Point(30, 24)
        Me.DCVinput.TabIndex = 24
        Me.DCVinput.Text = "0.000"
        Me.DCVinput.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCVinput.AcceptsReturn = True
        Me.DCVinput.BackColor = System.Drawing.SystemColors.Window
        Me.DCVinput.CausesValidation = True
        Me.DCVinput.Enabled = True
        Me.DCVinput.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DCVinput.HideSelection = True
        Me.DCVinput.ReadOnly = False
        Me.DCVinput.Maxlength = 0
        Me.DCVinput.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DCVinput.MultiLine = False
        Me.DCVinput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DCVinput.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DCVinput.TabStop = True
        Me.DCVinput.Visible = True
        Me.DCVinput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DCVinput.Name = "DCVinput"
        Me.Label1.Text = "Volts"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.Location = New System.Drawing.Point(138, 27)
        Me.Label1.TabIndex = 25
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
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
        Me.Frame4.Text = "GPIB Address / Adressenbereich"


        Me.Frame4.Size = New System.Drawing.Size(202, 64)
        Me.Frame4.Location = New System.Drawing.Point(6, 159)
        Me.Frame4.TabIndex = 21
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Enabled = True
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Visible = True
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.Name = "Frame4"
        Me.AdressenbereichText.AutoSize = False
        Me.AdressenbereichText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AdressenbereichText.Size = New System.Drawing.Size(34, 19)
        Me.AdressenbereichText.Location = New System.Drawing.Point(78, 24)
        Me.AdressenbereichText.TabIndex = 22
        Me.AdressenbereichText.Text = "1"
        Me.AdressenbereichText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdressenbereichText.AcceptsReturn = True
        Me.AdressenbereichText.BackColor = System.Drawing.SystemColors.Window
        Me.AdressenbereichText.CausesValidation = True
        Me.AdressenbereichText.Enabled = True
        Me.AdressenbereichText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AdressenbereichText.HideSelection = True
        Me.AdressenbereichText.ReadOnly = False
        Me.AdressenbereichText.Maxlength = 0
        Me.AdressenbereichText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AdressenbereichText.MultiLine = False
        Me.AdressenbereichText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AdressenbereichText.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.AdressenbereichText.TabStop = True
        Me.AdressenbereichText.Visible = True
        Me.AdressenbereichText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AdressenbereichText.Name = "AdressenbereichText"
        Me.Frame3.Text = "Ausgabeberich / Range"


        Me.Frame3.Size = New System.Drawing.Size(202, 217)
        Me.Frame3.Location = New System.Drawing.Point(213, 75)
        Me.Frame3.TabIndex = 10
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Enabled = True
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Visible = True
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.Name = "Frame3"
        Me._AusgabeberichOpt_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_9.Text = "R9 -- 100Mohm"
        Me._AusgabeberichOpt_9.Size = New System.Drawing.Size(94, 13)
        Me._AusgabeberichOpt_9.Location = New System.Drawing.Point(12, 183)
        Me._AusgabeberichOpt_9.TabIndex = 20
        Me._AusgabeberichOpt_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_9.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_9.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_9.CausesValidation = True
        Me._AusgabeberichOpt_9.Enabled = True
        Me._AusgabeberichOpt_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_9.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_9.TabStop = True
        Me._AusgabeberichOpt_9.Checked = False
        Me._AusgabeberichOpt_9.Visible = True
        Me._AusgabeberichOpt_9.Name = "_AusgabeberichOpt_9"
        Me._AusgabeberichOpt_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_8.Text = "R8 1000 10Mohm"
        Me._AusgabeberichOpt_8.Size = New System.Drawing.Size(106, 13)
        Me._AusgabeberichOpt_8.Location = New System.Drawing.Point(12, 165)
        Me._AusgabeberichOpt_8.TabIndex = 19
        Me._AusgabeberichOpt_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_8.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_8.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_8.CausesValidation = True
        Me._AusgabeberichOpt_8.Enabled = True
        Me._AusgabeberichOpt_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_8.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_8.TabStop = True
        Me._AusgabeberichOpt_8.Checked = False
        Me._AusgabeberichOpt_8.Visible = True
        Me._AusgabeberichOpt_8.Name = "_AusgabeberichOpt_8"
        Me._AusgabeberichOpt_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_7.Text = "R7 100 1Mohm"
        Me._AusgabeberichOpt_7.Size = New System.Drawing.Size(100, 13)
        Me._AusgabeberichOpt_7.Location = New System.Drawing.Point(12, 147)
        Me._AusgabeberichOpt_7.TabIndex = 18
        Me._AusgabeberichOpt_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_7.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_7.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_7.CausesValidation = True
        Me._AusgabeberichOpt_7.Enabled = True
        Me._AusgabeberichOpt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_7.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_7.TabStop = True
        Me._AusgabeberichOpt_7.Checked = False
        Me._AusgabeberichOpt_7.Visible = True
        Me._AusgabeberichOpt_7.Name = "_AusgabeberichOpt_7"
        Me._AusgabeberichOpt_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_6.Text = "R6 10 100kohm"
        Me._AusgabeberichOpt_6.Size = New System.Drawing.Size(100, 13)
        Me._AusgabeberichOpt_6.Location = New System.Drawing.Point(12, 129)

        Me._AusgabeberichOpt_6.TabIndex = 17
        Me._AusgabeberichOpt_6.Checked = True
        Me._AusgabeberichOpt_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_6.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_6.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_6.CausesValidation = True
        Me._AusgabeberichOpt_6.Enabled = True
        Me._AusgabeberichOpt_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_6.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_6.TabStop = True
        Me._AusgabeberichOpt_6.Visible = True
        Me._AusgabeberichOpt_6.Name = "_AusgabeberichOpt_6"
        Me._AusgabeberichOpt_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_5.Text = "R5 1 10kohm"
        Me._AusgabeberichOpt_5.Size = New System.Drawing.Size(100, 13)
        Me._AusgabeberichOpt_5.Location = New System.Drawing.Point(12, 111)
        Me._AusgabeberichOpt_5.TabIndex = 16
        Me._AusgabeberichOpt_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_5.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_5.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_5.CausesValidation = True
        Me._AusgabeberichOpt_5.Enabled = True
        Me._AusgabeberichOpt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_5.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_5.TabStop = True
        Me._AusgabeberichOpt_5.Checked = False
        Me._AusgabeberichOpt_5.Visible = True
        Me._AusgabeberichOpt_5.Name = "_AusgabeberichOpt_5"
        Me._AusgabeberichOpt_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_4.Text = "R4 100m 1kohm"
        Me._AusgabeberichOpt_4.Size = New System.Drawing.Size(100, 13)
        Me._AusgabeberichOpt_4.Location = New System.Drawing.Point(12, 93)
        Me._AusgabeberichOpt_4.TabIndex = 15
        Me._AusgabeberichOpt_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_4.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_4.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_4.CausesValidation = True
        Me._AusgabeberichOpt_4.Enabled = True
        Me._AusgabeberichOpt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_4.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_4.TabStop = True
        Me._AusgabeberichOpt_4.Checked = False
        Me._AusgabeberichOpt_4.Visible = True
        Me._AusgabeberichOpt_4.Name = "_AusgabeberichOpt_4"
        Me._AusgabeberichOpt_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_3.Text = "R3 10m 100ohm"
        Me._AusgabeberichOpt_3.Size = New System.Drawing.Size(100, 13)
        Me._AusgabeberichOpt_3.Location = New System.Drawing.Point(12, 75)
        Me._AusgabeberichOpt_3.TabIndex = 14
        Me._AusgabeberichOpt_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_3.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_3.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_3.CausesValidation = True
        Me._AusgabeberichOpt_3.Enabled = True
        Me._AusgabeberichOpt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_3.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_3.TabStop = True
        Me._AusgabeberichOpt_3.Checked = False
        Me._AusgabeberichOpt_3.Visible = True
        Me._AusgabeberichOpt_3.Name = "_AusgabeberichOpt_3"
        Me._AusgabeberichOpt_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_2.Text = "R2 1m  10ohm"
        Me._AusgabeberichOpt_2.Size = New System.Drawing.Size(91, 13)
        Me._AusgabeberichOpt_2.Location = New System.Drawing.Point(12, 57)
        Me._AusgabeberichOpt_2.TabIndex = 13
        Me._AusgabeberichOpt_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_2.CausesValidation = True
        Me._AusgabeberichOpt_2.Enabled = True
        Me._AusgabeberichOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_2.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_2.TabStop = True
        Me._AusgabeberichOpt_2.Checked = False
        Me._AusgabeberichOpt_2.Visible = True
        Me._AusgabeberichOpt_2.Name = "_AusgabeberichOpt_2"
        Me._AusgabeberichOpt_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_1.Text = "R1 100u-"
        Me._AusgabeberichOpt_1.Size = New System.Drawing.Size(88, 13)
        Me._AusgabeberichOpt_1.Location = New System.Drawing.Point(12, 39)
        Me._AusgabeberichOpt_1.TabIndex = 12
        Me._AusgabeberichOpt_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_1.CausesValidation = True
        Me._AusgabeberichOpt_1.Enabled = True
        Me._AusgabeberichOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_1.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_1.TabStop = True
        Me._AusgabeberichOpt_1.Checked = False
        Me._AusgabeberichOpt_1.Visible = True
        Me._AusgabeberichOpt_1.Name = "_AusgabeberichOpt_1"
        Me._AusgabeberichOpt_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_0.Text = "R0 Autorange"
        Me._AusgabeberichOpt_0.Size = New System.Drawing.Size(88, 13)
        Me._AusgabeberichOpt_0.Location = New System.Drawing.Point(12, 21)
        Me._AusgabeberichOpt_0.TabIndex = 11

        Me._AusgabeberichOpt_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgabeberichOpt_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgabeberichOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._AusgabeberichOpt_0.CausesValidation = True
        Me._AusgabeberichOpt_0.Enabled = True
        Me._AusgabeberichOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgabeberichOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgabeberichOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgabeberichOpt_0.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgabeberichOpt_0.TabStop = True
        Me._AusgabeberichOpt_0.Checked = False
        Me._AusgabeberichOpt_0.Visible = True
        Me._AusgabeberichOpt_0.Name = "_AusgabeberichOpt_0"
        Me.Frame2.Text = "Output Enable / Ausgang"


        Me.Frame2.Size = New System.Drawing.Size(202, 64)
        Me.Frame2.Location = New System.Drawing.Point(213, 6)
        Me.Frame2.TabIndex = 7
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Enabled = True
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Visible = True
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.Name = "Frame2"
        Me._AusgangOpt_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgangOpt_1.Text = "Ausgang ein (Outputs On)"
        Me._AusgangOpt_1.Size = New System.Drawing.Size(142, 16)
        Me._AusgangOpt_1.Location = New System.Drawing.Point(12, 36)
        Me._AusgangOpt_1.TabIndex = 9

        Me._AusgangOpt_1.Checked = True
        Me._AusgangOpt_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgangOpt_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgangOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._AusgangOpt_1.CausesValidation = True
        Me._AusgangOpt_1.Enabled = True
        Me._AusgangOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgangOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgangOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgangOpt_1.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgangOpt_1.TabStop = True
        Me._AusgangOpt_1.Visible = True
        Me._AusgangOpt_1.Name = "_AusgangOpt_1"
        Me._AusgangOpt_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgangOpt_0.Text = "Ausgang aus (Outputs Off)"
        Me._AusgangOpt_0.Size = New System.Drawing.Size(145, 16)
        Me._AusgangOpt_0.Location = New System.Drawing.Point(12, 18)
        Me._AusgangOpt_0.TabIndex = 8
        Me._AusgangOpt_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._AusgangOpt_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._AusgangOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._AusgangOpt_0.CausesValidation = True
        Me._AusgangOpt_0.Enabled = True
        Me._AusgangOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AusgangOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._AusgangOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._AusgangOpt_0.Appearance = System.Windows.Forms.Appearance.Normal
        Me._AusgangOpt_0.TabStop = True
        Me._AusgangOpt_0.Checked = False
        Me._AusgangOpt_0.Visible = True
        Me._AusgangOpt_0.Name = "_AusgangOpt_0"
        Me.Frame1.Text = "Function / Funktion"


        Me.Frame1.Size = New System.Drawing.Size(202, 145)
        Me.Frame1.Location = New System.Drawing.Point(6, 6)
        Me.Frame1.TabIndex = 0
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Enabled = True
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Visible = True
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.Name = "Frame1"
        Me._FunktionOpt_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_5.Text = "Supply V (Breitbandspannung)"
        Me._FunktionOpt_5.Size = New System.Drawing.Size(130, 25)
        Me._FunktionOpt_5.Location = New System.Drawing.Point(9, 111)
        Me._FunktionOpt_5.TabIndex = 6

        Me._FunktionOpt_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_5.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_5.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_5.CausesValidation = True
        Me._FunktionOpt_5.Enabled = True
        Me._FunktionOpt_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_5.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_5.TabStop = True
        Me._FunktionOpt_5.Checked = False
        Me._FunktionOpt_5.Visible = True
        Me._FunktionOpt_5.Name = "_FunktionOpt_5"
        Me._FunktionOpt_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_4.Text = "R (Widerstand)"
        Me._FunktionOpt_4.Size = New System.Drawing.Size(91, 13)
        Me._FunktionOpt_4.Location = New System.Drawing.Point(9, 93)
        Me._FunktionOpt_4.TabIndex = 5
        Me._FunktionOpt_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_4.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_4.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_4.CausesValidation = True
        Me._FunktionOpt_4.Enabled = True
        Me._FunktionOpt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_4.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_4.TabStop = True
        Me._FunktionOpt_4.Checked = False
        Me._FunktionOpt_4.Visible = True
        Me._FunktionOpt_4.Name = "_FunktionOpt_4"
        Me._FunktionOpt_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_3.Text = "ACI (Wechselstrom)"
        Me._FunktionOpt_3.Size = New System.Drawing.Size(115, 13)
        Me._FunktionOpt_3.Location = New System.Drawing.Point(9, 75)
        Me._FunktionOpt_3.TabIndex = 4
        Me._FunktionOpt_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_3.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_3.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_3.CausesValidation = True
        Me._FunktionOpt_3.Enabled = True
        Me._FunktionOpt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_3.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_3.TabStop = True
        Me._FunktionOpt_3.Checked = False
        Me._FunktionOpt_3.Visible = True
        Me._FunktionOpt_3.Name = "_FunktionOpt_3"
        Me._FunktionOpt_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_2.Text = "DCI (Gleichstrom)"
        Me._FunktionOpt_2.Size = New System.Drawing.Size(103, 13)
        Me._FunktionOpt_2.Location = New System.Drawing.Point(9, 57)
        Me._FunktionOpt_2.TabIndex = 3
        Me._FunktionOpt_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_2.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_2.CausesValidation = True
        Me._FunktionOpt_2.Enabled = True
        Me._FunktionOpt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_2.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_2.TabStop = True
        Me._FunktionOpt_2.Checked = False
        Me._FunktionOpt_2.Visible = True
        Me._FunktionOpt_2.Name = "_FunktionOpt_2"
        Me._FunktionOpt_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_1.Text = "ACV (Wechselspannung)"
        Me._FunktionOpt_1.Size = New System.Drawing.Size(139, 13)
        Me._FunktionOpt_1.Location = New System.Drawing.Point(9, 39)
        Me._FunktionOpt_1.TabIndex = 2
        Me._FunktionOpt_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_1.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_1.CausesValidation = True
        Me._FunktionOpt_1.Enabled = True
        Me._FunktionOpt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_1.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_1.TabStop = True
        Me._FunktionOpt_1.Checked = False
        Me._FunktionOpt_1.Visible = True
        Me._FunktionOpt_1.Name = "_FunktionOpt_1"
        Me._FunktionOpt_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_0.Text = "DCV (Gleichspannung)"
        Me._FunktionOpt_0.Size = New System.Drawing.Size(130, 13)
        Me._FunktionOpt_0.Location = New System.Drawing.Point(9, 21)
        Me._FunktionOpt_0.TabIndex = 1

        Me._FunktionOpt_0.Checked = True
        Me._FunktionOpt_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FunktionOpt_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._FunktionOpt_0.BackColor = System.Drawing.SystemColors.Control
        Me._FunktionOpt_0.CausesValidation = True
        Me._FunktionOpt_0.Enabled = True
        Me._FunktionOpt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FunktionOpt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._FunktionOpt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FunktionOpt_0.Appearance = System.Windows.Forms.Appearance.Normal
        Me._FunktionOpt_0.TabStop = True
        Me._FunktionOpt_0.Visible = True
        Me._FunktionOpt_0.Name = "_FunktionOpt_0"
        Me.Controls.Add(Frame7)
        Me.Controls.Add(StatusFrame)
        Me.Controls.Add(StatusBar1)
        Me.Controls.Add(Frame6)
        Me.Controls.Add(Frame5)
        Me.Controls.Add(Frame4)
        Me.Controls.Add(Frame3)
        Me.Controls.Add(Frame2)
        Me.Controls.Add(Frame1)
        Me.Frame7.Controls.Add(SettlingTimeText)
        Me.Frame7.Controls.Add(Label2)
        Me.StatusFrame.Controls.Add(StatusList)
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel1})
        Me.StatusBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StatusBar1_Panel2})
        Me.Frame6.Controls.Add(RunTest)
        Me.Frame6.Controls.Add(CancelTest)
        Me.Frame6.Controls.Add(ConfigureVoltbox)
        Me.Frame6.Controls.Add(InitializeVoltbox)
        Me.Frame5.Controls.Add(DCVinput)
        Me.Frame5.Controls.Add(Label1)
        Me.Frame4.Controls.Add(AdressenbereichText)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_9)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_8)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_7)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_6)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_5)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_4)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_3)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_2)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_1)
        Me.Frame3.Controls.Add(_AusgabeberichOpt_0)
        Me.Frame2.Controls.Add(_AusgangOpt_1)
        Me.Frame2.Controls.Add(_AusgangOpt_0)
        Me.Frame1.Controls.Add(_FunktionOpt_5)
        Me.Frame1.Controls.Add(_FunktionOpt_4)
        Me.Frame1.Controls.Add(_FunktionOpt_3)
        Me.Frame1.Controls.Add(_FunktionOpt_2)
        Me.Frame1.Controls.Add(_FunktionOpt_1)
        Me.Frame1.Controls.Add(_FunktionOpt_0)
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_9, CType(9, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_8, CType(8, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_7, CType(7, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_6, CType(6, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_5, CType(5, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_4, CType(4, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_3, CType(3, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_2, CType(2, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_1, CType(1, Short))
        Me.AusgabeberichOpt.SetIndex(_AusgabeberichOpt_0, CType(0, Short))
        Me.AusgangOpt.SetIndex(_AusgangOpt_1, CType(1, Short))
        Me.AusgangOpt.SetIndex(_AusgangOpt_0, CType(0, Short))

        Me.FunktionOpt.SetIndex(_FunktionOpt_5, CType(5, Short))
        Me.FunktionOpt.SetIndex(_FunktionOpt_4, CType(4, Short))
        Me.FunktionOpt.SetIndex(_FunktionOpt_3, CType(3, Short))
        Me.FunktionOpt.SetIndex(_FunktionOpt_2, CType(2, Short))
        Me.FunktionOpt.SetIndex(_FunktionOpt_1, CType(1, Short))
        Me.FunktionOpt.SetIndex(_FunktionOpt_0, CType(0, Short))
        CType(Me.FunktionOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusgangOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AusgabeberichOpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.StatusFrame.ResumeLayout(False)
        Me.StatusBar1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
