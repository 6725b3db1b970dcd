Option Strict Off
Option Explicit On

Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports DDC264_Evaluation.DDC264_Evaluation_Common
Imports DDC264_Evaluation.DDC264_Evaluation_Common.Form_Utilities

Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Renamed))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FormatCombo = New System.Windows.Forms.ComboBox
		Me.ClkCountLow = New System.Windows.Forms.TextBox
		Me.ClkCountHigh = New System.Windows.Forms.TextBox
		Me.nDvalidRead = New System.Windows.Forms.TextBox
		Me.nDvalidIgnore = New System.Windows.Forms.TextBox
		Me.ConvHighInt = New System.Windows.Forms.TextBox
		Me.ConvLowInt = New System.Windows.Forms.TextBox
		Me.ChannelCount = New System.Windows.Forms.ComboBox
		Me.ConvConfigCombo = New System.Windows.Forms.ComboBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.DDCCLKConfigCombo = New System.Windows.Forms.ComboBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.DCLKConfigCombo = New System.Windows.Forms.ComboBox
		Me.DclkWait = New System.Windows.Forms.TextBox
		Me.DclkHigh = New System.Windows.Forms.TextBox
		Me.DclkLow = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.CLKsAroundCONV = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.NonContSel = New System.Windows.Forms.ComboBox
		Me.CONVLowWait = New System.Windows.Forms.TextBox
		Me.CONVHighWait = New System.Windows.Forms.TextBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.ClkCfgLow = New System.Windows.Forms.TextBox
		Me.ClkCfgHigh = New System.Windows.Forms.TextBox
		Me.HardwareTriggerCombo = New System.Windows.Forms.ComboBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.SaveSetupAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.LoadSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.DataMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.DataLoad = New System.Windows.Forms.ToolStripMenuItem
		Me.DataSave = New System.Windows.Forms.ToolStripMenuItem
		Me.DataGenRand = New System.Windows.Forms.ToolStripMenuItem
		Me.SaveSummaryData = New System.Windows.Forms.ToolStripMenuItem
		Me.GraphMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.GraphPlot = New System.Windows.Forms.ToolStripMenuItem
		Me.SpecialMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.SpecialINL = New System.Windows.Forms.ToolStripMenuItem
		Me.VoltboxCommands = New System.Windows.Forms.ToolStripMenuItem
		Me.controlwindows = New System.Windows.Forms.ToolStripMenuItem
		Me.FPGADiagnostics = New System.Windows.Forms.ToolStripMenuItem
		Me.CtrlwinPPort = New System.Windows.Forms.ToolStripMenuItem
		Me.Drift = New System.Windows.Forms.ToolStripMenuItem
		Me.Test = New System.Windows.Forms.ToolStripMenuItem
		Me.AnalogInputRangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OffsetMatchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.OffsetVsTintMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OffsetVsCLKCONVSkewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.NonContModeMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.Linearity = New System.Windows.Forms.ToolStripMenuItem
		Me.NoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.PSRR = New System.Windows.Forms.ToolStripMenuItem
		Me.ReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.DCLKWaitSweepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CrosstalkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.DriftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OffsetDriftvsTempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OffsetDriftStabilityvsTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.IbVosDriftvsTempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.RangeDriftMatchvsTempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.IaIdPowerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
		Me.MParam = New System.Windows.Forms.ToolStripMenuItem
		Me.InputSweep = New System.Windows.Forms.ToolStripMenuItem
		Me.RapidBenchTestMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.OpenTestmodeWindow = New System.Windows.Forms.ToolStripMenuItem
		Me.USBIOControlMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.LoopControlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.DDCHardwareInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
		Me.TemperatureControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.InstrumentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.EmailNotificationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.SpotfireFeaturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
		Me.ChContinuityCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
		Me.SregOTPControlWindow = New System.Windows.Forms.ToolStripMenuItem
		Me.SREGOTP264ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ExcelInWebBrowserWinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ScriptingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.FreqSweepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OutputPatternsMenu = New System.Windows.Forms.ToolStripMenuItem
		Me.ShowForm = New System.Windows.Forms.ToolStripMenuItem
		Me.NewDigitalTimingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.MainStatusBar = New System.Windows.Forms.StatusStrip
		Me._MainStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me._MainStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me._MainStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
		Me._MainStatusBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
		Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
		Me.FormattingFrame = New System.Windows.Forms.GroupBox
		Me._ScaleOption_4 = New System.Windows.Forms.RadioButton
		Me.VrefTextBox = New System.Windows.Forms.TextBox
		Me._ScaleOption_3 = New System.Windows.Forms.RadioButton
		Me._ScaleOption_2 = New System.Windows.Forms.RadioButton
		Me._ScaleOption_1 = New System.Windows.Forms.RadioButton
		Me._ScaleOption_0 = New System.Windows.Forms.RadioButton
		Me.VrefLabel = New System.Windows.Forms.Label
		Me.DaughterCardCombo = New System.Windows.Forms.ComboBox
		Me.LoopDataCheck = New System.Windows.Forms.CheckBox
		Me.CancelRead = New System.Windows.Forms.Button
		Me.AverageOnlyTakeDataButton = New System.Windows.Forms.Button
		Me.RefreshAllButton = New System.Windows.Forms.Button
		Me.CalOffset = New System.Windows.Forms.Button
		Me.FastData = New System.Windows.Forms.Button
		Me.TakeAndPlotDataButton = New System.Windows.Forms.Button
		Me.CalvirelFrame = New System.Windows.Forms.GroupBox
		Me.CalvirelVoltageText = New System.Windows.Forms.TextBox
		Me.InitializeCalvirel = New System.Windows.Forms.Button
		Me.SetVCalvirel = New System.Windows.Forms.Button
		Me.LocalCalvirel = New System.Windows.Forms.Button
		Me.WaitTimerOnly = New System.Windows.Forms.Timer(components)
		Me.TimeOutTimer = New System.Windows.Forms.Timer(components)
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.MainCDColor = New System.Windows.Forms.ColorDialog
		Me.MainTab = New System.Windows.Forms.TabControl
		Me._MainTab_TabPage0 = New System.Windows.Forms.TabPage
		Me.FPGARegisterBox = New System.Windows.Forms.GroupBox
		Me.WriteRegsC = New System.Windows.Forms.Button
		Me.WriteRegs = New System.Windows.Forms.Button
		Me.CLKCFGfreq = New System.Windows.Forms.Label
		Me.DCLKduty = New System.Windows.Forms.Label
		Me.DCLKfreq = New System.Windows.Forms.Label
		Me.MCLKlabel = New System.Windows.Forms.Label
		Me.ConvLowIntTime = New System.Windows.Forms.Label
		Me.MasterClkFreq = New System.Windows.Forms.TextBox
		Me.ConvHighIntTime = New System.Windows.Forms.Label
		Me.CLKfreq = New System.Windows.Forms.Label
		Me.ConvSampleFreq = New System.Windows.Forms.Label
		Me.CLKduty = New System.Windows.Forms.Label
		Me.PlotFPGASignalsMain = New System.Windows.Forms.Button
		Me.ZGfosM = New ZedGraph.ZedGraphControl
		Me.DDC264CFGRegBox = New System.Windows.Forms.GroupBox
		Me.DieIDText = New System.Windows.Forms.TextBox
		Me.DieIDLabel = New System.Windows.Forms.Label
		Me.WriteVerfCFGFast = New System.Windows.Forms.Button
		Me.Bit0Text = New System.Windows.Forms.Label
		Me.Bit8Text = New System.Windows.Forms.Label
		Me.DDC232C_output_sel = New System.Windows.Forms.CheckBox
		Me.Bit4Text = New System.Windows.Forms.Label
		Me.Bit12Text = New System.Windows.Forms.Label
		Me.Bit1Text = New System.Windows.Forms.Label
		Me.Bit9Text = New System.Windows.Forms.Label
		Me.Bit5Text = New System.Windows.Forms.Label
		Me.Bit13Text = New System.Windows.Forms.Label
		Me.Bit2Text = New System.Windows.Forms.Label
		Me.Bit10Text = New System.Windows.Forms.Label
		Me.Bit6Text = New System.Windows.Forms.Label
		Me.Bit14Text = New System.Windows.Forms.Label
		Me.Bit3Text = New System.Windows.Forms.Label
		Me.Bit11Text = New System.Windows.Forms.Label
		Me.Bit7Text = New System.Windows.Forms.Label
		Me.Bit15Text = New System.Windows.Forms.Label
		Me.Bit0Name = New System.Windows.Forms.Label
		Me.Bit1Name = New System.Windows.Forms.Label
		Me.Bit2Name = New System.Windows.Forms.Label
		Me.Bit3Name = New System.Windows.Forms.Label
		Me.Bit4Name = New System.Windows.Forms.Label
		Me.Bit5Name = New System.Windows.Forms.Label
		Me.Bit6Name = New System.Windows.Forms.Label
		Me.Bit7Name = New System.Windows.Forms.Label
		Me.Bit0Label = New System.Windows.Forms.Label
		Me.Bit1Label = New System.Windows.Forms.Label
		Me.Bit2Label = New System.Windows.Forms.Label
		Me.Bit3Label = New System.Windows.Forms.Label
		Me.Bit4Label = New System.Windows.Forms.Label
		Me.Bit5Label = New System.Windows.Forms.Label
		Me.Bit6Label = New System.Windows.Forms.Label
		Me.Bit7Label = New System.Windows.Forms.Label
		Me.Bit8Name = New System.Windows.Forms.Label
		Me.Bit8Label = New System.Windows.Forms.Label
		Me.Bit9Name = New System.Windows.Forms.Label
		Me.Bit10Name = New System.Windows.Forms.Label
		Me.Bit9Label = New System.Windows.Forms.Label
		Me.Bit11Name = New System.Windows.Forms.Label
		Me.Bit10Label = New System.Windows.Forms.Label
		Me.Bit12Name = New System.Windows.Forms.Label
		Me.Bit11Label = New System.Windows.Forms.Label
		Me.Bit13Name = New System.Windows.Forms.Label
		Me.Bit12Label = New System.Windows.Forms.Label
		Me.Bit14Name = New System.Windows.Forms.Label
		Me.Bit13Label = New System.Windows.Forms.Label
		Me.Bit15Name = New System.Windows.Forms.Label
		Me.Bit14Label = New System.Windows.Forms.Label
		Me.Bit15Label = New System.Windows.Forms.Label
		Me._MainTab_TabPage1 = New System.Windows.Forms.TabPage
		Me.SummaryFrame = New System.Windows.Forms.GroupBox
		Me.SummaryList = New System.Windows.Forms.ListBox
		Me.SummaryList2 = New System.Windows.Forms.ListBox
		Me._MainTab_TabPage2 = New System.Windows.Forms.TabPage
		Me.AdvancedConfigGroupBox = New System.Windows.Forms.GroupBox
		Me.UsePowerCycleRecovery = New System.Windows.Forms.CheckBox
		Me.RinText = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.CsenText = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.TakeSave = New System.Windows.Forms.Button
		Me.UsingCapBoard = New System.Windows.Forms.CheckBox
		Me.ResetEveryWriteCFG = New System.Windows.Forms.CheckBox
		Me.InputRelayBox = New System.Windows.Forms.GroupBox
		Me.OpenRelay = New System.Windows.Forms.Button
		Me.CloseRelay = New System.Windows.Forms.Button
		Me.WorkingDirBox = New System.Windows.Forms.GroupBox
		Me.BrowseToNewWorkingDir = New System.Windows.Forms.Button
		Me.WorkingDirText = New System.Windows.Forms.TextBox
		Me.DDC264BGASREG_WriteCFG = New System.Windows.Forms.Button
		Me.WriteVerfCFG = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.UsingMultipleMotherboards = New System.Windows.Forms.CheckBox
		Me.ScanForMotherboards = New System.Windows.Forms.Button
		Me.MotherboardCombo = New System.Windows.Forms.ComboBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.RamAddress = New System.Windows.Forms.TextBox
		Me.CLKCONVSkew = New System.Windows.Forms.TextBox
		Me.WriteRegsGoNonCont = New System.Windows.Forms.Button
		Me.RamAddressLabel = New System.Windows.Forms.Label
		Me.ConvHighWaitLbl = New System.Windows.Forms.Label
		Me.DCLKGapBox = New System.Windows.Forms.GroupBox
		Me.DCLKGap = New System.Windows.Forms.TextBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.DCLKGapStart = New System.Windows.Forms.TextBox
		Me.ConvLowWaitLbl = New System.Windows.Forms.Label
		Me.CLKCONVSkewBox = New System.Windows.Forms.GroupBox
		Me.CurrentSkewText = New System.Windows.Forms.TextBox
		Me.NSkewText = New System.Windows.Forms.TextBox
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.SkewDownN = New System.Windows.Forms.Button
		Me.ResetSkew = New System.Windows.Forms.Button
		Me.SkewDown1 = New System.Windows.Forms.Button
		Me.SkewUpN = New System.Windows.Forms.Button
		Me.SkewUp1 = New System.Windows.Forms.Button
		Me.Label6 = New System.Windows.Forms.Label
		Me.ResetCONV = New System.Windows.Forms.Button
		Me.SummaryList3 = New System.Windows.Forms.ListBox
		Me._MainTab_TapPage4 = New System.Windows.Forms.TabPage
		Me.GraphControlFrame = New System.Windows.Forms.GroupBox
		Me.SingleChannelOutputCodeHistogramButton = New System.Windows.Forms.Button
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.NoisePlotPkPkRadio = New System.Windows.Forms.RadioButton
		Me.NoisePlotRMSRadio = New System.Windows.Forms.RadioButton
		Me.UseGraph = New System.Windows.Forms.CheckBox
		Me.zFFTPlot = New System.Windows.Forms.RadioButton
		Me.CB2 = New System.Windows.Forms.ComboBox
		Me.FFTon = New System.Windows.Forms.Button
		Me.NoiseBarPlot = New System.Windows.Forms.Button
		Me.zNoiseBarPlot = New System.Windows.Forms.RadioButton
		Me.zSingleChannelOutputCodeHistogram = New System.Windows.Forms.RadioButton
		Me.zSingleChannelLinePlot = New System.Windows.Forms.RadioButton
		Me.zAllChannelsCandlestick = New System.Windows.Forms.RadioButton
		Me.SingleChannelLinePlotButton = New System.Windows.Forms.Button
		Me.RepopulateButton = New System.Windows.Forms.Button
		Me.Label24 = New System.Windows.Forms.Label
		Me.ABoverlay = New System.Windows.Forms.CheckBox
		Me.zChannelCombo = New System.Windows.Forms.ComboBox
		Me.AllChannelsCandlestickButton = New System.Windows.Forms.Button
		Me.zg1 = New ZedGraph.ZedGraphControl
		Me.HardResetDDC = New System.Windows.Forms.Button
		Me.non_cont_label = New System.Windows.Forms.Label
		Me.DaughterCardSelectLabel = New System.Windows.Forms.Label
		Me.RangeOpt = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.DoneOption1 = New System.Windows.Forms.RadioButton
		Me.SimData = New System.Windows.Forms.CheckBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.UnitNumberText = New System.Windows.Forms.TextBox
		Me.MainMenu1.SuspendLayout()
		Me.MainStatusBar.SuspendLayout()
		Me.FormattingFrame.SuspendLayout()
		Me.CalvirelFrame.SuspendLayout()
		Me.MainTab.SuspendLayout()
		Me._MainTab_TabPage0.SuspendLayout()
		Me.FPGARegisterBox.SuspendLayout()
		Me.DDC264CFGRegBox.SuspendLayout()
		Me._MainTab_TabPage1.SuspendLayout()
		Me.SummaryFrame.SuspendLayout()
		Me._MainTab_TabPage2.SuspendLayout()
		Me.AdvancedConfigGroupBox.SuspendLayout()
		Me.InputRelayBox.SuspendLayout()
		Me.WorkingDirBox.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.DCLKGapBox.SuspendLayout()
		Me.CLKCONVSkewBox.SuspendLayout()
		Me._MainTab_TapPage4.SuspendLayout()
		Me.GraphControlFrame.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.RangeOpt, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'FormatCombo
		'
		Me.FormatCombo.BackColor = System.Drawing.SystemColors.Window
		Me.FormatCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormatCombo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormatCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormatCombo.Location = New System.Drawing.Point(137, 139)
		Me.FormatCombo.Name = "FormatCombo"
		Me.FormatCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FormatCombo.Size = New System.Drawing.Size(70, 22)
		Me.FormatCombo.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.FormatCombo, "Choose how many bits wide the output word is on the DOUT line.")
		'
		'ClkCountLow
		'
		Me.ClkCountLow.AcceptsReturn = True
		Me.ClkCountLow.BackColor = System.Drawing.SystemColors.Window
		Me.ClkCountLow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ClkCountLow.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClkCountLow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ClkCountLow.Location = New System.Drawing.Point(172, 97)
		Me.ClkCountLow.MaxLength = 0
		Me.ClkCountLow.Name = "ClkCountLow"
		Me.ClkCountLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClkCountLow.Size = New System.Drawing.Size(35, 20)
		Me.ClkCountLow.TabIndex = 6
		Me.ClkCountLow.Text = "7"
		Me.ClkCountLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ClkCountLow, "Choose the number of FPGA Master Clock cycles to hold the DDC Clock low.")
		'
		'ClkCountHigh
		'
		Me.ClkCountHigh.AcceptsReturn = True
		Me.ClkCountHigh.BackColor = System.Drawing.SystemColors.Window
		Me.ClkCountHigh.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ClkCountHigh.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClkCountHigh.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ClkCountHigh.Location = New System.Drawing.Point(137, 97)
		Me.ClkCountHigh.MaxLength = 0
		Me.ClkCountHigh.Name = "ClkCountHigh"
		Me.ClkCountHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClkCountHigh.Size = New System.Drawing.Size(35, 20)
		Me.ClkCountHigh.TabIndex = 5
		Me.ClkCountHigh.Text = "7"
		Me.ClkCountHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ClkCountHigh, "Choose the number of FPGA Master Clock cycles to hold the DDC Clock high.")
		'
		'nDvalidRead
		'
		Me.nDvalidRead.AcceptsReturn = True
		Me.nDvalidRead.BackColor = System.Drawing.SystemColors.Window
		Me.nDvalidRead.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.nDvalidRead.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.nDvalidRead.ForeColor = System.Drawing.SystemColors.WindowText
		Me.nDvalidRead.Location = New System.Drawing.Point(137, 203)
		Me.nDvalidRead.MaxLength = 0
		Me.nDvalidRead.Name = "nDvalidRead"
		Me.nDvalidRead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.nDvalidRead.Size = New System.Drawing.Size(70, 20)
		Me.nDvalidRead.TabIndex = 11
		Me.nDvalidRead.Text = "1024"
		Me.nDvalidRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.nDvalidRead, "The number of nDVALID pulses to record as conversion data.")
		'
		'nDvalidIgnore
		'
		Me.nDvalidIgnore.AcceptsReturn = True
		Me.nDvalidIgnore.BackColor = System.Drawing.SystemColors.Window
		Me.nDvalidIgnore.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.nDvalidIgnore.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.nDvalidIgnore.ForeColor = System.Drawing.SystemColors.WindowText
		Me.nDvalidIgnore.Location = New System.Drawing.Point(137, 183)
		Me.nDvalidIgnore.MaxLength = 0
		Me.nDvalidIgnore.Name = "nDvalidIgnore"
		Me.nDvalidIgnore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.nDvalidIgnore.Size = New System.Drawing.Size(70, 20)
		Me.nDvalidIgnore.TabIndex = 10
		Me.nDvalidIgnore.Text = "255"
		Me.nDvalidIgnore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.nDvalidIgnore, "The number of nDVALID pulses to ignore before recording conversion data.")
		'
		'ConvHighInt
		'
		Me.ConvHighInt.AcceptsReturn = True
		Me.ConvHighInt.BackColor = System.Drawing.SystemColors.Window
		Me.ConvHighInt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ConvHighInt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ConvHighInt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ConvHighInt.Location = New System.Drawing.Point(137, 35)
		Me.ConvHighInt.MaxLength = 0
		Me.ConvHighInt.Name = "ConvHighInt"
		Me.ConvHighInt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ConvHighInt.Size = New System.Drawing.Size(70, 20)
		Me.ConvHighInt.TabIndex = 2
		Me.ConvHighInt.Text = "1600"
		Me.ConvHighInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ConvHighInt, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'ConvLowInt
		'
		Me.ConvLowInt.AcceptsReturn = True
		Me.ConvLowInt.BackColor = System.Drawing.SystemColors.Window
		Me.ConvLowInt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ConvLowInt.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ConvLowInt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ConvLowInt.Location = New System.Drawing.Point(137, 15)
		Me.ConvLowInt.MaxLength = 0
		Me.ConvLowInt.Name = "ConvLowInt"
		Me.ConvLowInt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ConvLowInt.Size = New System.Drawing.Size(70, 20)
		Me.ConvLowInt.TabIndex = 1
		Me.ConvLowInt.Text = "1600"
		Me.ConvLowInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ConvLowInt, "The number of DDC Clock cycles to hold the CONV pin low for a conversion cycle.")
		'
		'ChannelCount
		'
		Me.ChannelCount.BackColor = System.Drawing.SystemColors.Window
		Me.ChannelCount.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChannelCount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChannelCount.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ChannelCount.Location = New System.Drawing.Point(137, 161)
		Me.ChannelCount.Name = "ChannelCount"
		Me.ChannelCount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChannelCount.Size = New System.Drawing.Size(70, 22)
		Me.ChannelCount.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.ChannelCount, "Choose how many channels of data to read back from the DDC (chains of devices are" & _
				" ok too).")
		'
		'ConvConfigCombo
		'
		Me.ConvConfigCombo.BackColor = System.Drawing.SystemColors.Window
		Me.ConvConfigCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.ConvConfigCombo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ConvConfigCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ConvConfigCombo.Location = New System.Drawing.Point(137, 55)
		Me.ConvConfigCombo.Name = "ConvConfigCombo"
		Me.ConvConfigCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ConvConfigCombo.Size = New System.Drawing.Size(70, 22)
		Me.ConvConfigCombo.TabIndex = 3
		Me.ToolTip1.SetToolTip(Me.ConvConfigCombo, "Configure the CONV steady state output manually.")
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(7, 139)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(130, 22)
		Me.Label19.TabIndex = 174
		Me.Label19.Text = "Format"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label19, "Choose how many bits wide the output word is on the DOUT line.")
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(7, 161)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(130, 22)
		Me.Label12.TabIndex = 169
		Me.Label12.Text = "Channel Count"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label12, "Choose how many channels of data to read back from the DDC (chains are ok!).")
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(7, 203)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(130, 20)
		Me.Label11.TabIndex = 168
		Me.Label11.Text = "nDVALID Read"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label11, "The number of nDVALID pulses to record as conversion data.")
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(7, 183)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(130, 20)
		Me.Label10.TabIndex = 167
		Me.Label10.Text = "nDVALID Ignore"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label10, "The number of nDVALID pulses to ignore before recording conversion data.")
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(7, 97)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(130, 20)
		Me.Label7.TabIndex = 165
		Me.Label7.Text = "CLK (High) (Low)"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label7, "Choose the number of FPGA Master Clock cycles to hold the DDC Clock high or low.")
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(7, 35)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(130, 20)
		Me.Label4.TabIndex = 164
		Me.Label4.Text = "CONV High Int"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label4, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(7, 15)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(130, 20)
		Me.Label3.TabIndex = 163
		Me.Label3.Text = "CONV Low Int"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label3, "The number of DDC Clock cycles to hold the CONV pin low for a conversion cycle.")
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(7, 55)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(130, 22)
		Me.Label14.TabIndex = 162
		Me.Label14.Text = "CONV Config"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label14, "Configure the CONV steady state output manually.")
		'
		'DDCCLKConfigCombo
		'
		Me.DDCCLKConfigCombo.BackColor = System.Drawing.SystemColors.Window
		Me.DDCCLKConfigCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.DDCCLKConfigCombo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DDCCLKConfigCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DDCCLKConfigCombo.Location = New System.Drawing.Point(137, 117)
		Me.DDCCLKConfigCombo.Name = "DDCCLKConfigCombo"
		Me.DDCCLKConfigCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DDCCLKConfigCombo.Size = New System.Drawing.Size(70, 22)
		Me.DDCCLKConfigCombo.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.DDCCLKConfigCombo, "Choose the DDC Clock output from the FPGA manually.")
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(7, 117)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(130, 22)
		Me.Label15.TabIndex = 196
		Me.Label15.Text = "DDC CLK Config"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label15, "Choose the DDC Clock output from the FPGA manually.")
		'
		'DCLKConfigCombo
		'
		Me.DCLKConfigCombo.BackColor = System.Drawing.SystemColors.Window
		Me.DCLKConfigCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.DCLKConfigCombo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DCLKConfigCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DCLKConfigCombo.Location = New System.Drawing.Point(137, 243)
		Me.DCLKConfigCombo.Name = "DCLKConfigCombo"
		Me.DCLKConfigCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DCLKConfigCombo.Size = New System.Drawing.Size(70, 22)
		Me.DCLKConfigCombo.TabIndex = 14
		Me.ToolTip1.SetToolTip(Me.DCLKConfigCombo, "Choose the DDC Data Clock (DCLK) output from the FPGA manually.")
		'
		'DclkWait
		'
		Me.DclkWait.AcceptsReturn = True
		Me.DclkWait.BackColor = System.Drawing.SystemColors.Window
		Me.DclkWait.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.DclkWait.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DclkWait.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DclkWait.Location = New System.Drawing.Point(137, 265)
		Me.DclkWait.MaxLength = 0
		Me.DclkWait.Name = "DclkWait"
		Me.DclkWait.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DclkWait.Size = New System.Drawing.Size(70, 20)
		Me.DclkWait.TabIndex = 15
		Me.DclkWait.Text = "340"
		Me.DclkWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.DclkWait, "The number of FPGA master Clocks to wait after nDVALID falls before starting to i" & _
				"ssue DCLK pulses to read back data.")
		'
		'DclkHigh
		'
		Me.DclkHigh.AcceptsReturn = True
		Me.DclkHigh.BackColor = System.Drawing.SystemColors.Window
		Me.DclkHigh.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.DclkHigh.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DclkHigh.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DclkHigh.Location = New System.Drawing.Point(137, 223)
		Me.DclkHigh.MaxLength = 0
		Me.DclkHigh.Name = "DclkHigh"
		Me.DclkHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DclkHigh.Size = New System.Drawing.Size(35, 20)
		Me.DclkHigh.TabIndex = 12
		Me.DclkHigh.Text = "1"
		Me.DclkHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.DclkHigh, "Choose the number of FPGA Master Clock cycles to hold the DDC Data Clock (DCLK) " & _
				"high.")
		'
		'DclkLow
		'
		Me.DclkLow.AcceptsReturn = True
		Me.DclkLow.BackColor = System.Drawing.SystemColors.Window
		Me.DclkLow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.DclkLow.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DclkLow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.DclkLow.Location = New System.Drawing.Point(172, 223)
		Me.DclkLow.MaxLength = 0
		Me.DclkLow.Name = "DclkLow"
		Me.DclkLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DclkLow.Size = New System.Drawing.Size(35, 20)
		Me.DclkLow.TabIndex = 13
		Me.DclkLow.Text = "1"
		Me.DclkLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.DclkLow, "Choose the number of FPGA Master Clock cycles to hold the DDC Data Clock (DCLK) " & _
				"low.")
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(7, 243)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(130, 22)
		Me.Label18.TabIndex = 206
		Me.Label18.Text = "DCLK Config"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label18, "Choose the DDC Data Clock (DCLK) output from the FPGA manually.")
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(7, 265)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(130, 20)
		Me.Label16.TabIndex = 205
		Me.Label16.Text = "DCLK Wait (MCLK)"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label16, "The number of FPGA master Clocks to wait after nDVALID falls before starting to i" & _
				"ssue DCLK pulses to read back data.")
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(7, 223)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(130, 20)
		Me.Label8.TabIndex = 204
		Me.Label8.Text = "DCLK (High) (Low)"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label8, "Choose the number of FPGA Master Clock cycles to hold the DDC Data Clock (DCLK) " & _
				"high or low.")
		'
		'CLKsAroundCONV
		'
		Me.CLKsAroundCONV.AcceptsReturn = True
		Me.CLKsAroundCONV.BackColor = System.Drawing.SystemColors.Window
		Me.CLKsAroundCONV.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.CLKsAroundCONV.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CLKsAroundCONV.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CLKsAroundCONV.Location = New System.Drawing.Point(151, 212)
		Me.CLKsAroundCONV.MaxLength = 0
		Me.CLKsAroundCONV.Name = "CLKsAroundCONV"
		Me.CLKsAroundCONV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CLKsAroundCONV.Size = New System.Drawing.Size(50, 20)
		Me.CLKsAroundCONV.TabIndex = 168
		Me.CLKsAroundCONV.Text = "0"
		Me.CLKsAroundCONV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.CLKsAroundCONV, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(3, 212)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(150, 20)
		Me.Label5.TabIndex = 177
		Me.Label5.Text = "CLKs around CONV"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label5, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'NonContSel
		'
		Me.NonContSel.BackColor = System.Drawing.SystemColors.Window
		Me.NonContSel.Cursor = System.Windows.Forms.Cursors.Default
		Me.NonContSel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NonContSel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NonContSel.Location = New System.Drawing.Point(131, 190)
		Me.NonContSel.Name = "NonContSel"
		Me.NonContSel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NonContSel.Size = New System.Drawing.Size(70, 22)
		Me.NonContSel.TabIndex = 167
		Me.ToolTip1.SetToolTip(Me.NonContSel, "Configure the CONV steady state output manually.")
		'
		'CONVLowWait
		'
		Me.CONVLowWait.AcceptsReturn = True
		Me.CONVLowWait.BackColor = System.Drawing.SystemColors.Window
		Me.CONVLowWait.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.CONVLowWait.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CONVLowWait.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CONVLowWait.Location = New System.Drawing.Point(131, 150)
		Me.CONVLowWait.MaxLength = 0
		Me.CONVLowWait.Name = "CONVLowWait"
		Me.CONVLowWait.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CONVLowWait.Size = New System.Drawing.Size(70, 20)
		Me.CONVLowWait.TabIndex = 165
		Me.CONVLowWait.Text = "1551"
		Me.CONVLowWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.CONVLowWait, "The number of DDC Clock cycles to hold the CONV pin low for a conversion cycle.")
		'
		'CONVHighWait
		'
		Me.CONVHighWait.AcceptsReturn = True
		Me.CONVHighWait.BackColor = System.Drawing.SystemColors.Window
		Me.CONVHighWait.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.CONVHighWait.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CONVHighWait.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CONVHighWait.Location = New System.Drawing.Point(131, 170)
		Me.CONVHighWait.MaxLength = 0
		Me.CONVHighWait.Name = "CONVHighWait"
		Me.CONVHighWait.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CONVHighWait.Size = New System.Drawing.Size(70, 20)
		Me.CONVHighWait.TabIndex = 166
		Me.CONVHighWait.Text = "1551"
		Me.CONVHighWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.CONVHighWait, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(2, 190)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(130, 22)
		Me.Label22.TabIndex = 173
		Me.Label22.Text = "Non-Cont mode"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label22, "Configure the CONV steady state output manually.")
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(2, 150)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(130, 20)
		Me.Label21.TabIndex = 172
		Me.Label21.Text = "CONV Low Wait"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label21, "The number of DDC Clock cycles to hold the CONV pin low for a conversion cycle.")
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(2, 170)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(130, 20)
		Me.Label20.TabIndex = 171
		Me.Label20.Text = "CONV High Wait"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label20, "The number of DDC Clock cycles to hold the CONV pin high for a conversion cycle.")
		'
		'ClkCfgLow
		'
		Me.ClkCfgLow.AcceptsReturn = True
		Me.ClkCfgLow.BackColor = System.Drawing.SystemColors.Window
		Me.ClkCfgLow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ClkCfgLow.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClkCfgLow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ClkCfgLow.Location = New System.Drawing.Point(172, 307)
		Me.ClkCfgLow.MaxLength = 0
		Me.ClkCfgLow.Name = "ClkCfgLow"
		Me.ClkCfgLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClkCfgLow.Size = New System.Drawing.Size(35, 20)
		Me.ClkCfgLow.TabIndex = 18
		Me.ClkCfgLow.Text = "3"
		Me.ClkCfgLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ClkCfgLow, "Choose the number of FPGA Master Clock cycles to hold the DDC CFG Clock (CLK_CFG)" & _
				" low.")
		'
		'ClkCfgHigh
		'
		Me.ClkCfgHigh.AcceptsReturn = True
		Me.ClkCfgHigh.BackColor = System.Drawing.SystemColors.Window
		Me.ClkCfgHigh.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.ClkCfgHigh.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ClkCfgHigh.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ClkCfgHigh.Location = New System.Drawing.Point(137, 307)
		Me.ClkCfgHigh.MaxLength = 0
		Me.ClkCfgHigh.Name = "ClkCfgHigh"
		Me.ClkCfgHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ClkCfgHigh.Size = New System.Drawing.Size(35, 20)
		Me.ClkCfgHigh.TabIndex = 17
		Me.ClkCfgHigh.Text = "3"
		Me.ClkCfgHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.ClkCfgHigh, "Choose the number of FPGA Master Clock cycles to hold the DDC CFG Clock (CLK_CFG)" & _
				" high.")
		'
		'HardwareTriggerCombo
		'
		Me.HardwareTriggerCombo.BackColor = System.Drawing.SystemColors.Window
		Me.HardwareTriggerCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.HardwareTriggerCombo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HardwareTriggerCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HardwareTriggerCombo.Location = New System.Drawing.Point(137, 285)
		Me.HardwareTriggerCombo.Name = "HardwareTriggerCombo"
		Me.HardwareTriggerCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HardwareTriggerCombo.Size = New System.Drawing.Size(70, 22)
		Me.HardwareTriggerCombo.TabIndex = 16
		Me.ToolTip1.SetToolTip(Me.HardwareTriggerCombo, "Choose the DDC Data Clock (DCLK) output from the FPGA manually.")
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(7, 307)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(130, 20)
		Me.Label17.TabIndex = 211
		Me.Label17.Text = "CLK_CFG (High) (Low)"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label17, "Choose the number of FPGA Master Clock cycles to hold the DDC Data Clock (DCLK) " & _
				"high or low.")
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(7, 285)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(130, 22)
		Me.Label9.TabIndex = 209
		Me.Label9.Text = "Hardware Trigger"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.Label9, "Choose the DDC Data Clock (DCLK) output from the FPGA manually.")
		'
		'MainMenu1
		'
		Me.MainMenu1.BackgroundImage = CType(resources.GetObject("MainMenu1.BackgroundImage"), System.Drawing.Image)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.DataMenu, Me.GraphMenu, Me.SpecialMenu, Me.controlwindows, Me.Test, Me.OutputPatternsMenu})
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
	End Sub
#End Region
End Class
