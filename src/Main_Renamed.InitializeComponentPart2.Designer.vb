Partial Class Main_Renamed
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(796, 24)
        Me.MainMenu1.TabIndex = 118
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSetupAsToolStripMenuItem, Me.LoadSetupToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "&File"
        '
        'SaveSetupAsToolStripMenuItem
        '
        Me.SaveSetupAsToolStripMenuItem.Name = "SaveSetupAsToolStripMenuItem"
        Me.SaveSetupAsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SaveSetupAsToolStripMenuItem.Text = "Save Setup As..."
        '
        'LoadSetupToolStripMenuItem
        '
        Me.LoadSetupToolStripMenuItem.Name = "LoadSetupToolStripMenuItem"
        Me.LoadSetupToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.LoadSetupToolStripMenuItem.Text = "Load Setup..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'DataMenu
        '
        Me.DataMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataLoad, Me.DataSave, Me.DataGenRand, Me.SaveSummaryData})
        Me.DataMenu.Name = "DataMenu"
        Me.DataMenu.Size = New System.Drawing.Size(42, 20)
        Me.DataMenu.Text = "&Data"
        '
        'DataLoad
        '
        Me.DataLoad.Name = "DataLoad"
        Me.DataLoad.Size = New System.Drawing.Size(201, 22)
        Me.DataLoad.Text = "&Load Data into Memory"
        '
        'DataSave
        '
        Me.DataSave.Name = "DataSave"
        Me.DataSave.Size = New System.Drawing.Size(201, 22)
        Me.DataSave.Text = "&Save Data from Memory"
        '
        'DataGenRand
        '
        Me.DataGenRand.Name = "DataGenRand"
        Me.DataGenRand.Size = New System.Drawing.Size(201, 22)
        Me.DataGenRand.Text = "&Generate Random Data"
        Me.DataGenRand.Visible = False
        '
        'SaveSummaryData
        '
        Me.SaveSummaryData.Name = "SaveSummaryData"
        Me.SaveSummaryData.Size = New System.Drawing.Size(201, 22)
        Me.SaveSummaryData.Text = "S&ave Summary Data"
        '
        'GraphMenu
        '
        Me.GraphMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphPlot})
        Me.GraphMenu.Name = "GraphMenu"
        Me.GraphMenu.Size = New System.Drawing.Size(48, 20)
        Me.GraphMenu.Text = "&Graph"
        '
        'GraphPlot
        '
        Me.GraphPlot.Name = "GraphPlot"
        Me.GraphPlot.Size = New System.Drawing.Size(176, 22)
        Me.GraphPlot.Text = "&Plot Data on Graph"
        '
        'SpecialMenu
        '
        Me.SpecialMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpecialINL, Me.VoltboxCommands})
        Me.SpecialMenu.Name = "SpecialMenu"
        Me.SpecialMenu.Size = New System.Drawing.Size(52, 20)
        Me.SpecialMenu.Text = "&Special"
        '
        'SpecialINL
        '
        Me.SpecialINL.Enabled = False
        Me.SpecialINL.Name = "SpecialINL"
        Me.SpecialINL.Size = New System.Drawing.Size(176, 22)
        Me.SpecialINL.Text = "Measure INL"
        '
        'VoltboxCommands
        '
        Me.VoltboxCommands.Name = "VoltboxCommands"
        Me.VoltboxCommands.Size = New System.Drawing.Size(176, 22)
        Me.VoltboxCommands.Text = "Voltbox Commands"
        '
        'controlwindows
        '
        Me.controlwindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FPGADiagnostics, Me.CtrlwinPPort, Me.Drift})
        Me.controlwindows.Name = "controlwindows"
        Me.controlwindows.Size = New System.Drawing.Size(100, 20)
        Me.controlwindows.Text = "&Control Windows"
        '
        'FPGADiagnostics
        '
        Me.FPGADiagnostics.Name = "FPGADiagnostics"
        Me.FPGADiagnostics.Size = New System.Drawing.Size(168, 22)
        Me.FPGADiagnostics.Text = "FGPA &Diagnostics"
        '
        'CtrlwinPPort
        '
        Me.CtrlwinPPort.Name = "CtrlwinPPort"
        Me.CtrlwinPPort.Size = New System.Drawing.Size(168, 22)
        Me.CtrlwinPPort.Text = "&Parallel Port"
        '
        'Drift
        '
        Me.Drift.Name = "Drift"
        Me.Drift.Size = New System.Drawing.Size(168, 22)
        Me.Drift.Text = "&Drift"
        '
        'Test
        '
        Me.Test.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnalogInputRangeToolStripMenuItem, Me.OffsetMatchesToolStripMenuItem, Me.ToolStripSeparator1, Me.OffsetVsTintMenuItem, Me.OffsetVsCLKCONVSkewToolStripMenuItem, Me.NonContModeMenuItem, Me.ToolStripSeparator2, Me.Linearity, Me.NoiseToolStripMenuItem, Me.PSRR, Me.ReferenceToolStripMenuItem, Me.DCLKWaitSweepToolStripMenuItem, Me.CrosstalkToolStripMenuItem, Me.ToolStripSeparator3, Me.DriftToolStripMenuItem, Me.ToolStripSeparator4, Me.IaIdPowerToolStripMenuItem, Me.ToolStripSeparator5, Me.MParam, Me.InputSweep, Me.RapidBenchTestMenu, Me.OpenTestmodeWindow, Me.USBIOControlMenuItem, Me.LoopControlsToolStripMenuItem, Me.DDCHardwareInfoToolStripMenuItem, Me.ToolStripSeparator8, Me.TemperatureControlToolStripMenuItem, Me.InstrumentsToolStripMenuItem, Me.EmailNotificationsToolStripMenuItem, Me.SpotfireFeaturesToolStripMenuItem, Me.ToolStripSeparator6, Me.ChContinuityCheckToolStripMenuItem, Me.ToolStripSeparator7, Me.SregOTPControlWindow, Me.SREGOTP264ToolStripMenuItem, Me.ExcelInWebBrowserWinToolStripMenuItem, Me.ScriptingToolStripMenuItem, Me.FreqSweepToolStripMenuItem})
        Me.Test.Name = "Test"
        Me.Test.Size = New System.Drawing.Size(40, 20)
        Me.Test.Text = "&Test"
        '
        'AnalogInputRangeToolStripMenuItem
        '
        Me.AnalogInputRangeToolStripMenuItem.Name = "AnalogInputRangeToolStripMenuItem"
        Me.AnalogInputRangeToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.AnalogInputRangeToolStripMenuItem.Text = "Analog Input Range (Gain / Matches)"
        '
        'OffsetMatchesToolStripMenuItem
        '
        Me.OffsetMatchesToolStripMenuItem.Name = "OffsetMatchesToolStripMenuItem"
        Me.OffsetMatchesToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.OffsetMatchesToolStripMenuItem.Text = "Offset / Matches"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(260, 6)
        '
        'OffsetVsTintMenuItem
        '
        Me.OffsetVsTintMenuItem.Name = "OffsetVsTintMenuItem"
        Me.OffsetVsTintMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.OffsetVsTintMenuItem.Text = "Offset Vs. Tint"
        '
        'OffsetVsCLKCONVSkewToolStripMenuItem
        '
        Me.OffsetVsCLKCONVSkewToolStripMenuItem.Name = "OffsetVsCLKCONVSkewToolStripMenuItem"
        Me.OffsetVsCLKCONVSkewToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.OffsetVsCLKCONVSkewToolStripMenuItem.Text = "Offset vs CLK/CONV Skew"
        '
        'NonContModeMenuItem
        '
        Me.NonContModeMenuItem.Name = "NonContModeMenuItem"
        Me.NonContModeMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.NonContModeMenuItem.Text = "Non Continuous Mode"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(260, 6)
        '
        'Linearity
        '
        Me.Linearity.Name = "Linearity"
        Me.Linearity.Size = New System.Drawing.Size(263, 22)
        Me.Linearity.Text = "&Linearity Test"
        '
        'NoiseToolStripMenuItem
        '
        Me.NoiseToolStripMenuItem.Name = "NoiseToolStripMenuItem"
        Me.NoiseToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.NoiseToolStripMenuItem.Text = "Noise / Ib / Vos"
        '
        'PSRR
        '
        Me.PSRR.Name = "PSRR"
        Me.PSRR.Size = New System.Drawing.Size(263, 22)
        Me.PSRR.Text = "&Power Supply Rejection"
        '
        'ReferenceToolStripMenuItem
        '
        Me.ReferenceToolStripMenuItem.Name = "ReferenceToolStripMenuItem"
        Me.ReferenceToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ReferenceToolStripMenuItem.Text = "Reference (Range Sensitivity)"
        '
        'DCLKWaitSweepToolStripMenuItem
        '
        Me.DCLKWaitSweepToolStripMenuItem.Name = "DCLKWaitSweepToolStripMenuItem"
        Me.DCLKWaitSweepToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.DCLKWaitSweepToolStripMenuItem.Text = "DCLK Wait Sweep"
        '
        'CrosstalkToolStripMenuItem
        '
        Me.CrosstalkToolStripMenuItem.Name = "CrosstalkToolStripMenuItem"
        Me.CrosstalkToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.CrosstalkToolStripMenuItem.Text = "Crosstalk"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(260, 6)
        '
        'DriftToolStripMenuItem
        '
        Me.DriftToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OffsetDriftvsTempToolStripMenuItem, Me.OffsetDriftStabilityvsTimeToolStripMenuItem, Me.IbVosDriftvsTempToolStripMenuItem, Me.RangeDriftMatchvsTempToolStripMenuItem})
        Me.DriftToolStripMenuItem.Name = "DriftToolStripMenuItem"
        Me.DriftToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.DriftToolStripMenuItem.Text = "Drift"
        '
        'OffsetDriftvsTempToolStripMenuItem
        '
        Me.OffsetDriftvsTempToolStripMenuItem.Name = "OffsetDriftvsTempToolStripMenuItem"
        Me.OffsetDriftvsTempToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.OffsetDriftvsTempToolStripMenuItem.Text = "Offset Drift (vs. Temp)"
        '
        'OffsetDriftStabilityvsTimeToolStripMenuItem
        '
        Me.OffsetDriftStabilityvsTimeToolStripMenuItem.Name = "OffsetDriftStabilityvsTimeToolStripMenuItem"
        Me.OffsetDriftStabilityvsTimeToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.OffsetDriftStabilityvsTimeToolStripMenuItem.Text = "Offset Drift Stability (vs. Time)"
        '
        'IbVosDriftvsTempToolStripMenuItem
        '
        Me.IbVosDriftvsTempToolStripMenuItem.Name = "IbVosDriftvsTempToolStripMenuItem"
        Me.IbVosDriftvsTempToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.IbVosDriftvsTempToolStripMenuItem.Text = "Ib/Vos Drift (vs. Temp)"
        '
        'RangeDriftMatchvsTempToolStripMenuItem
        '
        Me.RangeDriftMatchvsTempToolStripMenuItem.Name = "RangeDriftMatchvsTempToolStripMenuItem"
        Me.RangeDriftMatchvsTempToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.RangeDriftMatchvsTempToolStripMenuItem.Text = "Range Drift (Match) (vs. Temp)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(260, 6)
        '
        'IaIdPowerToolStripMenuItem
        '
        Me.IaIdPowerToolStripMenuItem.Name = "IaIdPowerToolStripMenuItem"
        Me.IaIdPowerToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.IaIdPowerToolStripMenuItem.Text = "Ia/Id/Power"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(260, 6)
        '
        'MParam
        '
        Me.MParam.Name = "MParam"
        Me.MParam.Size = New System.Drawing.Size(263, 22)
        Me.MParam.Text = "&Measure Parameters"
        '
        'InputSweep
        '
        Me.InputSweep.Name = "InputSweep"
        Me.InputSweep.Size = New System.Drawing.Size(263, 22)
        Me.InputSweep.Text = "&Input Sweep"
        '
        'RapidBenchTestMenu
        '
        Me.RapidBenchTestMenu.Name = "RapidBenchTestMenu"
        Me.RapidBenchTestMenu.Size = New System.Drawing.Size(263, 22)
        Me.RapidBenchTestMenu.Text = "Rapid Bench Test (Alex, Sam)"
        '
        'OpenTestmodeWindow
        '
        Me.OpenTestmodeWindow.Name = "OpenTestmodeWindow"
        Me.OpenTestmodeWindow.Size = New System.Drawing.Size(263, 22)
        Me.OpenTestmodeWindow.Text = "&Open Testmode Window"
        '
        'USBIOControlMenuItem
        '
        Me.USBIOControlMenuItem.Name = "USBIOControlMenuItem"
        Me.USBIOControlMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.USBIOControlMenuItem.Text = "&USB IO Control"
        '
        'LoopControlsToolStripMenuItem
        '
        Me.LoopControlsToolStripMenuItem.Name = "LoopControlsToolStripMenuItem"
        Me.LoopControlsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.LoopControlsToolStripMenuItem.Text = "Loop Controls"
        '
        'DDCHardwareInfoToolStripMenuItem
        '
        Me.DDCHardwareInfoToolStripMenuItem.Name = "DDCHardwareInfoToolStripMenuItem"
        Me.DDCHardwareInfoToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.DDCHardwareInfoToolStripMenuItem.Text = "DDC Hardware Info"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(260, 6)
        '
        'TemperatureControlToolStripMenuItem
        '
        Me.TemperatureControlToolStripMenuItem.Name = "TemperatureControlToolStripMenuItem"
        Me.TemperatureControlToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.TemperatureControlToolStripMenuItem.Text = "Temperature Control"
        '
        'InstrumentsToolStripMenuItem
        '
        Me.InstrumentsToolStripMenuItem.Name = "InstrumentsToolStripMenuItem"
        Me.InstrumentsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.InstrumentsToolStripMenuItem.Text = "Instruments Control"
        '
        'EmailNotificationsToolStripMenuItem
        '
        Me.EmailNotificationsToolStripMenuItem.Name = "EmailNotificationsToolStripMenuItem"
        Me.EmailNotificationsToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.EmailNotificationsToolStripMenuItem.Text = "Email Notifications"
        '
        'SpotfireFeaturesToolStripMenuItem
        '
        Me.SpotfireFeaturesToolStripMenuItem.Name = "SpotfireFeaturesToolStripMenuItem"
        Me.SpotfireFeaturesToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SpotfireFeaturesToolStripMenuItem.Text = "Spotfire Features"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(260, 6)
        '
        'ChContinuityCheckToolStripMenuItem
        '
        Me.ChContinuityCheckToolStripMenuItem.Name = "ChContinuityCheckToolStripMenuItem"
        Me.ChContinuityCheckToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ChContinuityCheckToolStripMenuItem.Text = "128ch continuity check"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(260, 6)
        '
        'SregOTPControlWindow
        '
        Me.SregOTPControlWindow.Name = "SregOTPControlWindow"
        Me.SregOTPControlWindow.Size = New System.Drawing.Size(263, 22)
        Me.SregOTPControlWindow.Text = "SREG OTP 232"
        '
        'SREGOTP264ToolStripMenuItem
        '
        Me.SREGOTP264ToolStripMenuItem.Name = "SREGOTP264ToolStripMenuItem"
        Me.SREGOTP264ToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SREGOTP264ToolStripMenuItem.Text = "SREG OTP 264"
        '
        'ExcelInWebBrowserWinToolStripMenuItem
        '
        Me.ExcelInWebBrowserWinToolStripMenuItem.Name = "ExcelInWebBrowserWinToolStripMenuItem"
        Me.ExcelInWebBrowserWinToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ExcelInWebBrowserWinToolStripMenuItem.Text = "Excel in WebBrowser Win"
        '
        'ScriptingToolStripMenuItem
        '
        Me.ScriptingToolStripMenuItem.Name = "ScriptingToolStripMenuItem"
        Me.ScriptingToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ScriptingToolStripMenuItem.Text = "Scripting"
        '
        'FreqSweepToolStripMenuItem
        '
        Me.FreqSweepToolStripMenuItem.Name = "FreqSweepToolStripMenuItem"
        Me.FreqSweepToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.FreqSweepToolStripMenuItem.Text = "Freq Sweep"
        '
        'OutputPatternsMenu
        '
        Me.OutputPatternsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowForm, Me.NewDigitalTimingToolStripMenuItem})
        Me.OutputPatternsMenu.Name = "OutputPatternsMenu"
        Me.OutputPatternsMenu.Size = New System.Drawing.Size(97, 20)
        Me.OutputPatternsMenu.Text = "&Output Patterns"
        '
        'ShowForm
        '
        Me.ShowForm.Name = "ShowForm"
        Me.ShowForm.Size = New System.Drawing.Size(212, 22)
        Me.ShowForm.Text = "Show (old) Output Pattern"
        '
        'NewDigitalTimingToolStripMenuItem
        '
        Me.NewDigitalTimingToolStripMenuItem.Name = "NewDigitalTimingToolStripMenuItem"
        Me.NewDigitalTimingToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.NewDigitalTimingToolStripMenuItem.Text = "New Digital Timing"
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MainStatusBar_Panel1, Me._MainStatusBar_Panel2, Me._MainStatusBar_Panel3, Me._MainStatusBar_Panel4, Me.ProgressBar1})
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 658)
        Me.MainStatusBar.Name = "MainStatusBar"
        Me.MainStatusBar.Size = New System.Drawing.Size(796, 28)
        Me.MainStatusBar.TabIndex = 0
        '
        '_MainStatusBar_Panel1
        '
        Me._MainStatusBar_Panel1.AutoSize = False
        Me._MainStatusBar_Panel1.ForeColor = System.Drawing.Color.Black
        Me._MainStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._MainStatusBar_Panel1.Name = "_MainStatusBar_Panel1"
        Me._MainStatusBar_Panel1.Size = New System.Drawing.Size(0, 28)
        Me._MainStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_MainStatusBar_Panel2
        '
        Me._MainStatusBar_Panel2.AutoSize = False
        Me._MainStatusBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._MainStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._MainStatusBar_Panel2.ForeColor = System.Drawing.Color.Black
        Me._MainStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._MainStatusBar_Panel2.Name = "_MainStatusBar_Panel2"
        Me._MainStatusBar_Panel2.Size = New System.Drawing.Size(193, 28)
        Me._MainStatusBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_MainStatusBar_Panel3
        '
        Me._MainStatusBar_Panel3.AutoSize = False
        Me._MainStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._MainStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._MainStatusBar_Panel3.ForeColor = System.Drawing.Color.Black
        Me._MainStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._MainStatusBar_Panel3.Name = "_MainStatusBar_Panel3"
        Me._MainStatusBar_Panel3.Size = New System.Drawing.Size(96, 28)
        Me._MainStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_MainStatusBar_Panel4
        '
        Me._MainStatusBar_Panel4.AutoSize = False
        Me._MainStatusBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._MainStatusBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._MainStatusBar_Panel4.ForeColor = System.Drawing.Color.Black
        Me._MainStatusBar_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._MainStatusBar_Panel4.Name = "_MainStatusBar_Panel4"
        Me._MainStatusBar_Panel4.Size = New System.Drawing.Size(96, 28)
        Me._MainStatusBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 22)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'FormattingFrame
        '
        Me.FormattingFrame.BackColor = System.Drawing.SystemColors.Control
        Me.FormattingFrame.Controls.Add(Me._ScaleOption_4)
        Me.FormattingFrame.Controls.Add(Me.VrefTextBox)
        Me.FormattingFrame.Controls.Add(Me._ScaleOption_3)
        Me.FormattingFrame.Controls.Add(Me._ScaleOption_2)
        Me.FormattingFrame.Controls.Add(Me._ScaleOption_1)
        Me.FormattingFrame.Controls.Add(Me._ScaleOption_0)
        Me.FormattingFrame.Controls.Add(Me.VrefLabel)
        Me.FormattingFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormattingFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormattingFrame.Location = New System.Drawing.Point(696, 325)
        Me.FormattingFrame.Name = "FormattingFrame"
        Me.FormattingFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.FormattingFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormattingFrame.Size = New System.Drawing.Size(100, 119)
        Me.FormattingFrame.TabIndex = 48
        Me.FormattingFrame.TabStop = False
        Me.FormattingFrame.Text = "Formatting"
        '
        '_ScaleOption_4
        '
        Me._ScaleOption_4.Location = New System.Drawing.Point(3, 98)
        Me._ScaleOption_4.Name = "_ScaleOption_4"
        Me._ScaleOption_4.Size = New System.Drawing.Size(90, 15)
        Me._ScaleOption_4.TabIndex = 20
        Me._ScaleOption_4.TabStop = True
        Me._ScaleOption_4.Text = "Electrons"
        Me._ScaleOption_4.UseVisualStyleBackColor = True
        '
        'VrefTextBox
        '
        Me.VrefTextBox.AcceptsReturn = True
        Me.VrefTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.VrefTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.VrefTextBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VrefTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VrefTextBox.Location = New System.Drawing.Point(38, 78)
        Me.VrefTextBox.MaxLength = 0
        Me.VrefTextBox.Name = "VrefTextBox"
        Me.VrefTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VrefTextBox.Size = New System.Drawing.Size(55, 20)
        Me.VrefTextBox.TabIndex = 19
        Me.VrefTextBox.Text = "4.096"
        Me.VrefTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_ScaleOption_3
        '
        Me._ScaleOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._ScaleOption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ScaleOption_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ScaleOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ScaleOption_3.Location = New System.Drawing.Point(3, 58)
        Me._ScaleOption_3.Name = "_ScaleOption_3"
        Me._ScaleOption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ScaleOption_3.Size = New System.Drawing.Size(90, 20)
        Me._ScaleOption_3.TabIndex = 18
        Me._ScaleOption_3.TabStop = True
        Me._ScaleOption_3.Text = "pC [VREF]"
        Me._ScaleOption_3.UseVisualStyleBackColor = False
        '
        '_ScaleOption_2
        '
        Me._ScaleOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._ScaleOption_2.Checked = True
        Me._ScaleOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ScaleOption_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ScaleOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ScaleOption_2.Location = New System.Drawing.Point(3, 43)
        Me._ScaleOption_2.Name = "_ScaleOption_2"
        Me._ScaleOption_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ScaleOption_2.Size = New System.Drawing.Size(90, 15)
        Me._ScaleOption_2.TabIndex = 17
        Me._ScaleOption_2.TabStop = True
        Me._ScaleOption_2.Text = "PPM of FS"
        Me._ScaleOption_2.UseVisualStyleBackColor = False
        '
        '_ScaleOption_1
        '
        Me._ScaleOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._ScaleOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ScaleOption_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ScaleOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ScaleOption_1.Location = New System.Drawing.Point(3, 28)
        Me._ScaleOption_1.Name = "_ScaleOption_1"
        Me._ScaleOption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ScaleOption_1.Size = New System.Drawing.Size(90, 15)
        Me._ScaleOption_1.TabIndex = 16
        Me._ScaleOption_1.TabStop = True
        Me._ScaleOption_1.Text = "% Full Scale"
        Me._ScaleOption_1.UseVisualStyleBackColor = False
        '
        '_ScaleOption_0
        '
        Me._ScaleOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._ScaleOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ScaleOption_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ScaleOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ScaleOption_0.Location = New System.Drawing.Point(3, 13)
        Me._ScaleOption_0.Name = "_ScaleOption_0"
        Me._ScaleOption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ScaleOption_0.Size = New System.Drawing.Size(90, 15)
        Me._ScaleOption_0.TabIndex = 15
        Me._ScaleOption_0.TabStop = True
        Me._ScaleOption_0.Text = "Codes"
        Me._ScaleOption_0.UseVisualStyleBackColor = False
        '
        'VrefLabel
        '
        Me.VrefLabel.BackColor = System.Drawing.SystemColors.Control
        Me.VrefLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.VrefLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VrefLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VrefLabel.Location = New System.Drawing.Point(3, 78)
        Me.VrefLabel.Name = "VrefLabel"
        Me.VrefLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VrefLabel.Size = New System.Drawing.Size(35, 20)
        Me.VrefLabel.TabIndex = 49
        Me.VrefLabel.Text = "Vref:"
        Me.VrefLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DaughterCardCombo
        '
        Me.DaughterCardCombo.BackColor = System.Drawing.SystemColors.Window
        Me.DaughterCardCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DaughterCardCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaughterCardCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DaughterCardCombo.Location = New System.Drawing.Point(101, 24)
        Me.DaughterCardCombo.Name = "DaughterCardCombo"
        Me.DaughterCardCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DaughterCardCombo.Size = New System.Drawing.Size(586, 22)
        Me.DaughterCardCombo.TabIndex = 46
        '
        'LoopDataCheck
        '
        Me.LoopDataCheck.Location = New System.Drawing.Point(696, 244)
        Me.LoopDataCheck.Name = "LoopDataCheck"
        Me.LoopDataCheck.Size = New System.Drawing.Size(100, 20)
        Me.LoopDataCheck.TabIndex = 7
        Me.LoopDataCheck.Text = "Loop Data"
        Me.LoopDataCheck.UseVisualStyleBackColor = True
        '
        'CancelRead
        '
        Me.CancelRead.BackColor = System.Drawing.SystemColors.Control
        Me.CancelRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelRead.Enabled = False
        Me.CancelRead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelRead.Location = New System.Drawing.Point(696, 223)
        Me.CancelRead.Name = "CancelRead"
        Me.CancelRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelRead.Size = New System.Drawing.Size(100, 21)
        Me.CancelRead.TabIndex = 8
        Me.CancelRead.Text = "Cancel"
        Me.CancelRead.UseVisualStyleBackColor = False
        '
        'AverageOnlyTakeDataButton
        '
        Me.AverageOnlyTakeDataButton.BackColor = System.Drawing.SystemColors.Control
        Me.AverageOnlyTakeDataButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AverageOnlyTakeDataButton.Enabled = False
        Me.AverageOnlyTakeDataButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AverageOnlyTakeDataButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AverageOnlyTakeDataButton.Location = New System.Drawing.Point(695, 579)
        Me.AverageOnlyTakeDataButton.Name = "AverageOnlyTakeDataButton"
        Me.AverageOnlyTakeDataButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AverageOnlyTakeDataButton.Size = New System.Drawing.Size(100, 21)
        Me.AverageOnlyTakeDataButton.TabIndex = 3
        Me.AverageOnlyTakeDataButton.Text = "AVG Data"
        Me.AverageOnlyTakeDataButton.UseVisualStyleBackColor = False
        Me.AverageOnlyTakeDataButton.Visible = False
        '
        'RefreshAllButton
        '
        Me.RefreshAllButton.BackColor = System.Drawing.Color.NavajoWhite
        Me.RefreshAllButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshAllButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshAllButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshAllButton.Location = New System.Drawing.Point(696, 34)
        Me.RefreshAllButton.Name = "RefreshAllButton"
        Me.RefreshAllButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshAllButton.Size = New System.Drawing.Size(100, 54)
        Me.RefreshAllButton.TabIndex = 1
        Me.RefreshAllButton.Text = "Refresh All"
        Me.RefreshAllButton.UseVisualStyleBackColor = False
        '
        'CalOffset
        '
        Me.CalOffset.BackColor = System.Drawing.SystemColors.Control
        Me.CalOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalOffset.Enabled = False
        Me.CalOffset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalOffset.Location = New System.Drawing.Point(695, 600)
        Me.CalOffset.Name = "CalOffset"
        Me.CalOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalOffset.Size = New System.Drawing.Size(100, 21)
        Me.CalOffset.TabIndex = 6
        Me.CalOffset.Text = "Cal Offset"
        Me.CalOffset.UseVisualStyleBackColor = False
        Me.CalOffset.Visible = False
        '
        'FastData
        '
        Me.FastData.BackColor = System.Drawing.Color.MediumAquamarine
        Me.FastData.Cursor = System.Windows.Forms.Cursors.Default
        Me.FastData.Enabled = False
        Me.FastData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FastData.ForeColor = System.Drawing.Color.Black
        Me.FastData.Location = New System.Drawing.Point(696, 139)
        Me.FastData.Name = "FastData"
        Me.FastData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FastData.Size = New System.Drawing.Size(100, 63)
        Me.FastData.TabIndex = 5
        Me.FastData.Text = "Fast Data"
        Me.FastData.UseVisualStyleBackColor = False
        '
        'TakeAndPlotDataButton
        '
        Me.TakeAndPlotDataButton.BackColor = System.Drawing.SystemColors.Control
        Me.TakeAndPlotDataButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.TakeAndPlotDataButton.Enabled = False
        Me.TakeAndPlotDataButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeAndPlotDataButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TakeAndPlotDataButton.Location = New System.Drawing.Point(695, 558)
        Me.TakeAndPlotDataButton.Name = "TakeAndPlotDataButton"
        Me.TakeAndPlotDataButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TakeAndPlotDataButton.Size = New System.Drawing.Size(100, 21)
        Me.TakeAndPlotDataButton.TabIndex = 2
        Me.TakeAndPlotDataButton.Text = "Take Data"
        Me.TakeAndPlotDataButton.UseVisualStyleBackColor = False
        Me.TakeAndPlotDataButton.Visible = False
        '
        'CalvirelFrame
        '
        Me.CalvirelFrame.BackColor = System.Drawing.SystemColors.Control
        Me.CalvirelFrame.Controls.Add(Me.CalvirelVoltageText)
        Me.CalvirelFrame.Controls.Add(Me.InitializeCalvirel)
        Me.CalvirelFrame.Controls.Add(Me.SetVCalvirel)
        Me.CalvirelFrame.Controls.Add(Me.LocalCalvirel)
        Me.CalvirelFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalvirelFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalvirelFrame.Location = New System.Drawing.Point(696, 444)
        Me.CalvirelFrame.Name = "CalvirelFrame"
        Me.CalvirelFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.CalvirelFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalvirelFrame.Size = New System.Drawing.Size(100, 106)
        Me.CalvirelFrame.TabIndex = 36
        Me.CalvirelFrame.TabStop = False
        Me.CalvirelFrame.Text = "Calvirel"
        '
        'CalvirelVoltageText
        '
        Me.CalvirelVoltageText.AcceptsReturn = True
        Me.CalvirelVoltageText.BackColor = System.Drawing.SystemColors.Window
        Me.CalvirelVoltageText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CalvirelVoltageText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalvirelVoltageText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CalvirelVoltageText.Location = New System.Drawing.Point(5, 57)
        Me.CalvirelVoltageText.MaxLength = 0
        Me.CalvirelVoltageText.Name = "CalvirelVoltageText"
        Me.CalvirelVoltageText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalvirelVoltageText.Size = New System.Drawing.Size(90, 20)
        Me.CalvirelVoltageText.TabIndex = 10
        Me.CalvirelVoltageText.Text = "0.000"
        Me.CalvirelVoltageText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InitializeCalvirel
        '
        Me.InitializeCalvirel.BackColor = System.Drawing.SystemColors.Control
        Me.InitializeCalvirel.Cursor = System.Windows.Forms.Cursors.Default
        Me.InitializeCalvirel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitializeCalvirel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InitializeCalvirel.Location = New System.Drawing.Point(5, 15)
        Me.InitializeCalvirel.Name = "InitializeCalvirel"
        Me.InitializeCalvirel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InitializeCalvirel.Size = New System.Drawing.Size(90, 21)
        Me.InitializeCalvirel.TabIndex = 11
        Me.InitializeCalvirel.Text = "Initialize"
        Me.InitializeCalvirel.UseVisualStyleBackColor = False
        '
        'SetVCalvirel
        '
        Me.SetVCalvirel.BackColor = System.Drawing.SystemColors.Control
        Me.SetVCalvirel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetVCalvirel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetVCalvirel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetVCalvirel.Location = New System.Drawing.Point(5, 36)
        Me.SetVCalvirel.Name = "SetVCalvirel"
        Me.SetVCalvirel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetVCalvirel.Size = New System.Drawing.Size(90, 21)
        Me.SetVCalvirel.TabIndex = 12
        Me.SetVCalvirel.Text = "Set V"
        Me.SetVCalvirel.UseVisualStyleBackColor = False
        '
        'LocalCalvirel
        '
        Me.LocalCalvirel.BackColor = System.Drawing.SystemColors.Control
        Me.LocalCalvirel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LocalCalvirel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalCalvirel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LocalCalvirel.Location = New System.Drawing.Point(5, 77)
        Me.LocalCalvirel.Name = "LocalCalvirel"
        Me.LocalCalvirel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LocalCalvirel.Size = New System.Drawing.Size(90, 21)
        Me.LocalCalvirel.TabIndex = 13
        Me.LocalCalvirel.Text = "Local"
        Me.LocalCalvirel.UseVisualStyleBackColor = False
        '
        'WaitTimerOnly
        '
        Me.WaitTimerOnly.Interval = 1000
        '
        'TimeOutTimer
        '
        Me.TimeOutTimer.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'MainCDColor
        '
        Me.MainCDColor.Color = System.Drawing.Color.Red
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me._MainTab_TabPage0)
        Me.MainTab.Controls.Add(Me._MainTab_TabPage1)
        Me.MainTab.Controls.Add(Me._MainTab_TabPage2)
        Me.MainTab.Controls.Add(Me._MainTab_TapPage4)
        Me.MainTab.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTab.ItemSize = New System.Drawing.Size(42, 18)
        Me.MainTab.Location = New System.Drawing.Point(0, 45)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.Size = New System.Drawing.Size(694, 586)
        Me.MainTab.TabIndex = 50
        '
        '_MainTab_TabPage0
        '
        Me._MainTab_TabPage0.Controls.Add(Me.FPGARegisterBox)
        Me._MainTab_TabPage0.Controls.Add(Me.PlotFPGASignalsMain)
        Me._MainTab_TabPage0.Controls.Add(Me.ZGfosM)
        Me._MainTab_TabPage0.Controls.Add(Me.DDC264CFGRegBox)
        Me._MainTab_TabPage0.ForeColor = System.Drawing.Color.Black
        Me._MainTab_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._MainTab_TabPage0.Name = "_MainTab_TabPage0"
        Me._MainTab_TabPage0.Size = New System.Drawing.Size(686, 560)
        Me._MainTab_TabPage0.TabIndex = 0
        Me._MainTab_TabPage0.Text = "FPGA Control"
        Me._MainTab_TabPage0.UseVisualStyleBackColor = True
        '
        'FPGARegisterBox
        '
        Me.FPGARegisterBox.Controls.Add(Me.WriteRegsC)
        Me.FPGARegisterBox.Controls.Add(Me.DCLKConfigCombo)
        Me.FPGARegisterBox.Controls.Add(Me.ClkCfgLow)
        Me.FPGARegisterBox.Controls.Add(Me.WriteRegs)
        Me.FPGARegisterBox.Controls.Add(Me.DclkWait)
        Me.FPGARegisterBox.Controls.Add(Me.ClkCfgHigh)
        Me.FPGARegisterBox.Controls.Add(Me.Label14)
        Me.FPGARegisterBox.Controls.Add(Me.DclkHigh)
        Me.FPGARegisterBox.Controls.Add(Me.HardwareTriggerCombo)
        Me.FPGARegisterBox.Controls.Add(Me.Label17)
        Me.FPGARegisterBox.Controls.Add(Me.Label3)
        Me.FPGARegisterBox.Controls.Add(Me.DclkLow)
        Me.FPGARegisterBox.Controls.Add(Me.CLKCFGfreq)
        Me.FPGARegisterBox.Controls.Add(Me.Label4)
        Me.FPGARegisterBox.Controls.Add(Me.DCLKduty)
        Me.FPGARegisterBox.Controls.Add(Me.Label9)
        Me.FPGARegisterBox.Controls.Add(Me.Label7)
        Me.FPGARegisterBox.Controls.Add(Me.DCLKfreq)
        Me.FPGARegisterBox.Controls.Add(Me.Label10)
        Me.FPGARegisterBox.Controls.Add(Me.Label18)
        Me.FPGARegisterBox.Controls.Add(Me.Label11)
        Me.FPGARegisterBox.Controls.Add(Me.Label16)
        Me.FPGARegisterBox.Controls.Add(Me.Label12)
        Me.FPGARegisterBox.Controls.Add(Me.Label8)
        Me.FPGARegisterBox.Controls.Add(Me.Label19)
        Me.FPGARegisterBox.Controls.Add(Me.MCLKlabel)
        Me.FPGARegisterBox.Controls.Add(Me.ConvLowIntTime)
        Me.FPGARegisterBox.Controls.Add(Me.MasterClkFreq)
        Me.FPGARegisterBox.Controls.Add(Me.ConvHighIntTime)
        Me.FPGARegisterBox.Controls.Add(Me.CLKfreq)
        Me.FPGARegisterBox.Controls.Add(Me.DDCCLKConfigCombo)
        Me.FPGARegisterBox.Controls.Add(Me.ConvSampleFreq)
        Me.FPGARegisterBox.Controls.Add(Me.CLKduty)
        Me.FPGARegisterBox.Controls.Add(Me.ConvConfigCombo)
        Me.FPGARegisterBox.Controls.Add(Me.Label15)
        Me.FPGARegisterBox.Controls.Add(Me.ChannelCount)
        Me.FPGARegisterBox.Controls.Add(Me.FormatCombo)
        Me.FPGARegisterBox.Controls.Add(Me.ConvLowInt)
        Me.FPGARegisterBox.Controls.Add(Me.ClkCountLow)
        Me.FPGARegisterBox.Controls.Add(Me.ConvHighInt)
        Me.FPGARegisterBox.Controls.Add(Me.ClkCountHigh)
        Me.FPGARegisterBox.Controls.Add(Me.nDvalidIgnore)
        Me.FPGARegisterBox.Controls.Add(Me.nDvalidRead)
        Me.FPGARegisterBox.Location = New System.Drawing.Point(6, 7)
        Me.FPGARegisterBox.Name = "FPGARegisterBox"
        Me.FPGARegisterBox.Size = New System.Drawing.Size(307, 361)
        Me.FPGARegisterBox.TabIndex = 1
        Me.FPGARegisterBox.TabStop = False
        Me.FPGARegisterBox.Text = "FPGA Configuration Register"
        '
        'WriteRegsC
        '
        Me.WriteRegsC.Location = New System.Drawing.Point(207, 328)
        Me.WriteRegsC.Name = "WriteRegsC"
        Me.WriteRegsC.Size = New System.Drawing.Size(70, 25)
        Me.WriteRegsC.TabIndex = 212
        Me.WriteRegsC.Text = "WriteC"
        Me.WriteRegsC.UseVisualStyleBackColor = True
        Me.WriteRegsC.Visible = False
        '
        'WriteRegs
        '
        Me.WriteRegs.BackColor = System.Drawing.SystemColors.Control
        Me.WriteRegs.Cursor = System.Windows.Forms.Cursors.Default
        Me.WriteRegs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WriteRegs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WriteRegs.Location = New System.Drawing.Point(137, 328)
        Me.WriteRegs.Name = "WriteRegs"
        Me.WriteRegs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WriteRegs.Size = New System.Drawing.Size(70, 25)
        Me.WriteRegs.TabIndex = 19
        Me.WriteRegs.Text = "Write"
        Me.WriteRegs.UseVisualStyleBackColor = False
        '
        'CLKCFGfreq
        '
        Me.CLKCFGfreq.BackColor = System.Drawing.SystemColors.Control
        Me.CLKCFGfreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.CLKCFGfreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLKCFGfreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CLKCFGfreq.Location = New System.Drawing.Point(207, 307)
        Me.CLKCFGfreq.Name = "CLKCFGfreq"
        Me.CLKCFGfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CLKCFGfreq.Size = New System.Drawing.Size(70, 20)
        Me.CLKCFGfreq.TabIndex = 210
        Me.CLKCFGfreq.Text = "xxxxx MHz"
        Me.CLKCFGfreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DCLKduty
        '
        Me.DCLKduty.BackColor = System.Drawing.SystemColors.Control
        Me.DCLKduty.Cursor = System.Windows.Forms.Cursors.Default
        Me.DCLKduty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCLKduty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DCLKduty.Location = New System.Drawing.Point(207, 243)
        Me.DCLKduty.Name = "DCLKduty"
        Me.DCLKduty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DCLKduty.Size = New System.Drawing.Size(90, 22)
        Me.DCLKduty.TabIndex = 208
        Me.DCLKduty.Text = "xxxxx %"
        Me.DCLKduty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DCLKfreq
        '
        Me.DCLKfreq.BackColor = System.Drawing.SystemColors.Control
        Me.DCLKfreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.DCLKfreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCLKfreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DCLKfreq.Location = New System.Drawing.Point(207, 223)
        Me.DCLKfreq.Name = "DCLKfreq"
        Me.DCLKfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DCLKfreq.Size = New System.Drawing.Size(90, 20)
        Me.DCLKfreq.TabIndex = 207
        Me.DCLKfreq.Text = "xxxxx MHz"
        Me.DCLKfreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MCLKlabel
        '
        Me.MCLKlabel.Location = New System.Drawing.Point(7, 77)
        Me.MCLKlabel.Name = "MCLKlabel"
        Me.MCLKlabel.Size = New System.Drawing.Size(130, 20)
        Me.MCLKlabel.TabIndex = 199
        Me.MCLKlabel.Text = "MCLK Freq [MHz]:"
        Me.MCLKlabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConvLowIntTime
        '
        Me.ConvLowIntTime.BackColor = System.Drawing.SystemColors.Control
        Me.ConvLowIntTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConvLowIntTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvLowIntTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConvLowIntTime.Location = New System.Drawing.Point(207, 15)
        Me.ConvLowIntTime.Name = "ConvLowIntTime"
        Me.ConvLowIntTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConvLowIntTime.Size = New System.Drawing.Size(90, 20)
        Me.ConvLowIntTime.TabIndex = 175
        Me.ConvLowIntTime.Text = "xxxxx uS"
        Me.ConvLowIntTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MasterClkFreq
        '
        Me.MasterClkFreq.AcceptsReturn = True
        Me.MasterClkFreq.BackColor = System.Drawing.SystemColors.Window
        Me.MasterClkFreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MasterClkFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MasterClkFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MasterClkFreq.Location = New System.Drawing.Point(137, 77)
        Me.MasterClkFreq.MaxLength = 0
        Me.MasterClkFreq.Name = "MasterClkFreq"
        Me.MasterClkFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MasterClkFreq.Size = New System.Drawing.Size(70, 20)
        Me.MasterClkFreq.TabIndex = 4
        Me.MasterClkFreq.Text = "80.0"
        Me.MasterClkFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConvHighIntTime
        '
        Me.ConvHighIntTime.BackColor = System.Drawing.SystemColors.Control
        Me.ConvHighIntTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConvHighIntTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvHighIntTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConvHighIntTime.Location = New System.Drawing.Point(207, 35)
        Me.ConvHighIntTime.Name = "ConvHighIntTime"
        Me.ConvHighIntTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConvHighIntTime.Size = New System.Drawing.Size(90, 20)
        Me.ConvHighIntTime.TabIndex = 176
        Me.ConvHighIntTime.Text = "xxxxx uS"
        Me.ConvHighIntTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CLKfreq
        '
        Me.CLKfreq.BackColor = System.Drawing.SystemColors.Control
        Me.CLKfreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.CLKfreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLKfreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CLKfreq.Location = New System.Drawing.Point(207, 97)
        Me.CLKfreq.Name = "CLKfreq"
        Me.CLKfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CLKfreq.Size = New System.Drawing.Size(90, 20)
        Me.CLKfreq.TabIndex = 177
        Me.CLKfreq.Text = "xxxxx MHz"
        Me.CLKfreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConvSampleFreq
        '
        Me.ConvSampleFreq.BackColor = System.Drawing.SystemColors.Control
        Me.ConvSampleFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConvSampleFreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvSampleFreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConvSampleFreq.Location = New System.Drawing.Point(207, 55)
        Me.ConvSampleFreq.Name = "ConvSampleFreq"
        Me.ConvSampleFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConvSampleFreq.Size = New System.Drawing.Size(90, 22)
        Me.ConvSampleFreq.TabIndex = 181
        Me.ConvSampleFreq.Text = "xxxxx kHz"
        Me.ConvSampleFreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CLKduty
        '
        Me.CLKduty.BackColor = System.Drawing.SystemColors.Control
        Me.CLKduty.Cursor = System.Windows.Forms.Cursors.Default
        Me.CLKduty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLKduty.ForeColor = System.Drawing.SystemColors.ControlText
    End Sub

End Class
