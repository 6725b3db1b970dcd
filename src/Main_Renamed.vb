' Declares part of the main Windows Forms window class: designer-declared controls, a private
' caption string, and public state fields that any code holding the form can read or set directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO.File
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Drawing.Color
Imports System.Threading
Imports ZedGraph
Imports System.ComponentModel
Imports SREGOTP
Imports DDC264BGASRegisters

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These two are declared Public without WithEvents, so Handles clauses cannot attach to them,
	''' and code outside the form can reach them.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainCDColor As System.Windows.Forms.ColorDialog
	''' <summary>
	''' WithEvents lets handler methods in other parts of this partial class attach to this control,
	''' and to each WithEvents control below, with Handles clauses.
	''' </summary>
	Friend WithEvents UsingCapBoard As System.Windows.Forms.CheckBox

	'*******************************************
	Friend WithEvents FPGARegisterBox As System.Windows.Forms.GroupBox
	Friend WithEvents AdvancedConfigGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents NoisePlotRMSRadio As System.Windows.Forms.RadioButton
	Friend WithEvents NoisePlotPkPkRadio As System.Windows.Forms.RadioButton
	Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents WriteRegsC As System.Windows.Forms.Button
	Friend WithEvents SpotfireFeaturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CsenText As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents RinText As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents UsePowerCycleRecovery As System.Windows.Forms.CheckBox
	Friend WithEvents CrosstalkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

	Private Static_Main_Caption As String

	''' <summary>
	''' There are sixteen public Boolean fields, one for each name from Bit15V down to Bit0V, and
	''' each starts False until assigned.
	''' </summary>
	Public Bit15V As Boolean
	Public Bit14V As Boolean
	Public Bit13V As Boolean
	Public Bit12V As Boolean
	Public Bit11V As Boolean
	Public Bit10V As Boolean
	Public Bit9V As Boolean
	Public Bit8V As Boolean
	Public Bit7V As Boolean
	Public Bit6V As Boolean
	Public Bit5V As Boolean
	Public Bit4V As Boolean
	Public Bit3V As Boolean
	Public Bit2V As Boolean
	Public Bit1V As Boolean
	Public Bit0V As Boolean

	''' <summary>
	''' This starts as Nothing, not an empty string, until some code assigns it.
	''' </summary>
	Public FirmwareVersion As String

End Class
