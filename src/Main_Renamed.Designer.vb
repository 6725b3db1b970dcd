Partial Friend Class Main_Renamed
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents UsingMultipleMotherboards As System.Windows.Forms.CheckBox
	Public WithEvents ScanForMotherboards As System.Windows.Forms.Button
	Public WithEvents MotherboardCombo As System.Windows.Forms.ComboBox
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _MainTab_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents SummaryList As System.Windows.Forms.ListBox
	Public WithEvents SummaryList2 As System.Windows.Forms.ListBox
	Public WithEvents SummaryFrame As System.Windows.Forms.GroupBox
	Public WithEvents _MainTab_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SummaryList3 As System.Windows.Forms.ListBox
	Public WithEvents _MainTab_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents MainTab As System.Windows.Forms.TabControl
	Public WithEvents DaughterCardSelectLabel As System.Windows.Forms.Label
	Public WithEvents RangeOpt As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region 
End Class
