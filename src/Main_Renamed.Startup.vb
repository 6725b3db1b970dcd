' Starts the application and sets up the main form's lifetime and control fields. The shared Main
' entry point runs on a single-threaded apartment and hands the My.Forms default instance to
' Application.Run, so the message loop lasts as long as that form. The constructor calls
' InitializeComponent. Dispose releases the components container before the base form cleans up.
' The remaining fields are WithEvents references to menu items, status labels, buttons, text
' boxes, timers and other controls, so handlers can bind to them with Handles clauses.
Imports System.IO.Ports
Imports NationalInstruments.NI4882
Imports System.Threading
Imports ZedGraph
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form

	''' **********************************************************************************************
	''' Hauptformular des DDC264_Evaluation Programms.
	''' **********************************************************************************************
	<STAThread()>
	Public Shared Sub Main()
        ' Application.Run blocks until this form closes. Using My.Forms means this is the same
        ' default instance that other code reaches through My.Forms.Main_Renamed.
        System.Windows.Forms.Application.Run(My.Forms.Main_Renamed)
    End Sub

	''' <summary>
	''' DebuggerNonUserCode makes the debugger step over this constructor rather than into it.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, not from the finalizer. The Nothing
		' check covers a form that never created a components container.
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base call must run in every case so the form's window handle and child controls are
		' released.
		MyBase.Dispose(Disposing)
	End Sub

	''' <summary>
	''' WithEvents means that assigning a new object to one of these fields moves any Handles-bound
	''' event handlers to that new object.
	''' </summary>
	Public WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataLoad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataGenRand As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SaveSummaryData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents DataMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GraphPlot As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents GraphMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SpecialINL As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents VoltboxCommands As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SpecialMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents FPGADiagnostics As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CtrlwinPPort As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Drift As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents controlwindows As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents OffsetVsTintMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MParam As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents InputSweep As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents PSRR As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Linearity As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents RapidBenchTestMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents OpenTestmodeWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SregOTPControlWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents USBIOControlMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents NonContModeMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Test As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ShowForm As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents OutputPatternsMenu As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As MenuStrip
	Public WithEvents _MainStatusBar_Panel1 As ToolStripStatusLabel
	Public WithEvents _MainStatusBar_Panel2 As ToolStripStatusLabel
	Public WithEvents _MainStatusBar_Panel3 As ToolStripStatusLabel
	Public WithEvents MainStatusBar As StatusStrip
	Public WithEvents VrefTextBox As System.Windows.Forms.TextBox
	Public WithEvents _ScaleOption_3 As System.Windows.Forms.RadioButton
	Public WithEvents _ScaleOption_2 As System.Windows.Forms.RadioButton
	Public WithEvents _ScaleOption_1 As System.Windows.Forms.RadioButton
	Public WithEvents _ScaleOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents VrefLabel As System.Windows.Forms.Label
	Public WithEvents FormattingFrame As System.Windows.Forms.GroupBox
	Public WithEvents DaughterCardCombo As System.Windows.Forms.ComboBox
	Public WithEvents CancelRead As System.Windows.Forms.Button
	Public WithEvents AverageOnlyTakeDataButton As System.Windows.Forms.Button
	Public WithEvents RefreshAllButton As System.Windows.Forms.Button
	Public WithEvents TakeAndPlotDataButton As System.Windows.Forms.Button
	Public WithEvents CalvirelVoltageText As System.Windows.Forms.TextBox
	Public WithEvents InitializeCalvirel As System.Windows.Forms.Button
	Public WithEvents SetVCalvirel As System.Windows.Forms.Button
	Public WithEvents LocalCalvirel As System.Windows.Forms.Button
	Public WithEvents CalvirelFrame As System.Windows.Forms.GroupBox
	''' <summary>
	''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
	''' directly without Invoke.
	''' </summary>
	Public WithEvents WaitTimerOnly As System.Windows.Forms.Timer
	Public WithEvents TimeOutTimer As System.Windows.Forms.Timer
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents non_cont_label As System.Windows.Forms.Label
	Public WithEvents DDC232C_output_sel As CheckBox
	Public WithEvents WriteVerfCFG As System.Windows.Forms.Button
	Public WithEvents HardResetDDC As System.Windows.Forms.Button
End Class
