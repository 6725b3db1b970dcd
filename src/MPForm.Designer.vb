<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MPForm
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
	Public WithEvents AllCheck As System.Windows.Forms.CheckBox
	Public WithEvents LinearityCheck As System.Windows.Forms.CheckBox
	Public WithEvents GainCheck As System.Windows.Forms.CheckBox
	Public WithEvents OffsetCheck As System.Windows.Forms.CheckBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents TStat As System.Windows.Forms.Label
	Public WithEvents RunTests2 As System.Windows.Forms.Button
	Public WithEvents FilePathText As System.Windows.Forms.TextBox
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MPForm))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.AllCheck = New System.Windows.Forms.CheckBox
		Me.LinearityCheck = New System.Windows.Forms.CheckBox
		Me.GainCheck = New System.Windows.Forms.CheckBox
		Me.OffsetCheck = New System.Windows.Forms.CheckBox
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.TStat = New System.Windows.Forms.Label
		Me.RunTests2 = New System.Windows.Forms.Button
		Me.FilePathText = New System.Windows.Forms.TextBox
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.SuspendLayout()
		' 
		' ToolTip1
		' 
		Me.ToolTip1.Active = True
		' 
		' MPForm
		' 
		Me.Text = "Measure Parameters"
        Me.ClientSize = New System.Drawing.Size(610, 462)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
		Me.Name = "MPForm"
		' 
		' SSTab1
		' 
        Me.SSTab1.Size = New System.Drawing.Size(604, 439)
        Me.SSTab1.Location = New System.Drawing.Point(6, 28)
		Me.SSTab1.TabIndex = 0
		Me.SSTab1.SelectedIndex = 1
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSTab1.Name = "SSTab1"
		' 
		' _SSTab1_TabPage0
		' 
		Me._SSTab1_TabPage0.Text = "Tab 0"
		' 
		' Frame1
		' 
		Me.Frame1.Text = "Measure What?"
        Me.Frame1.Size = New System.Drawing.Size(94, 94)
        Me.Frame1.Location = New System.Drawing.Point(12, 42)
		Me.Frame1.TabIndex = 1
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Enabled = True
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Visible = True
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Name = "Frame1"
		' 
		' AllCheck
		' 
		Me.AllCheck.Text = "All"
        Me.AllCheck.Size = New System.Drawing.Size(31, 13)
        Me.AllCheck.Location = New System.Drawing.Point(12, 21)
		Me.AllCheck.TabIndex = 5
		Me.AllCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AllCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AllCheck.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me.AllCheck.BackColor = System.Drawing.SystemColors.Control
		Me.AllCheck.CausesValidation = True
		Me.AllCheck.Enabled = True
		Me.AllCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AllCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.AllCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AllCheck.Appearance = System.Windows.Forms.Appearance.Normal
		Me.AllCheck.TabStop = True
		Me.AllCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.AllCheck.Visible = True
		Me.AllCheck.Name = "AllCheck"
		' 
		' LinearityCheck
		' 
		Me.LinearityCheck.Text = "INL"
        Me.LinearityCheck.Size = New System.Drawing.Size(37, 13)
        Me.LinearityCheck.Location = New System.Drawing.Point(12, 72)
		Me.LinearityCheck.TabIndex = 4
		Me.LinearityCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinearityCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.LinearityCheck.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me.LinearityCheck.BackColor = System.Drawing.SystemColors.Control
		Me.LinearityCheck.CausesValidation = True
		Me.LinearityCheck.Enabled = True
		Me.LinearityCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LinearityCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.LinearityCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LinearityCheck.Appearance = System.Windows.Forms.Appearance.Normal
		Me.LinearityCheck.TabStop = True
		Me.LinearityCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.LinearityCheck.Visible = True
		Me.LinearityCheck.Name = "LinearityCheck"
		' 
		' GainCheck
		' 
		Me.GainCheck.Text = "Gain"
        Me.GainCheck.Size = New System.Drawing.Size(43, 13)
        Me.GainCheck.Location = New System.Drawing.Point(12, 57)
		Me.GainCheck.TabIndex = 3
		Me.GainCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GainCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.GainCheck.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me.GainCheck.BackColor = System.Drawing.SystemColors.Control
		Me.GainCheck.CausesValidation = True
		Me.GainCheck.Enabled = True
		Me.GainCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GainCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.GainCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GainCheck.Appearance = System.Windows.Forms.Appearance.Normal
		Me.GainCheck.TabStop = True
		Me.GainCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.GainCheck.Visible = True
		Me.GainCheck.Name = "GainCheck"
		' 
		' OffsetCheck
		' 
		Me.OffsetCheck.Text = "Offset"
        Me.OffsetCheck.Size = New System.Drawing.Size(49, 13)
        Me.OffsetCheck.Location = New System.Drawing.Point(12, 42)
		Me.OffsetCheck.TabIndex = 2
		Me.OffsetCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OffsetCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.OffsetCheck.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me.OffsetCheck.BackColor = System.Drawing.SystemColors.Control
		Me.OffsetCheck.CausesValidation = True
		Me.OffsetCheck.Enabled = True
		Me.OffsetCheck.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OffsetCheck.Cursor = System.Windows.Forms.Cursors.Default
		Me.OffsetCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OffsetCheck.Appearance = System.Windows.Forms.Appearance.Normal
		Me.OffsetCheck.TabStop = True
		Me.OffsetCheck.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me.OffsetCheck.Visible = True
		Me.OffsetCheck.Name = "OffsetCheck"
		' 
		' _SSTab1_TabPage1
		' 
		Me._SSTab1_TabPage1.Text = "Tab 1"
		' 
		' TStat
		' 
        Me.TStat.Text = "Test Status"
        Me.TStat.Size = New System.Drawing.Size(205, 37)
        Me.TStat.Location = New System.Drawing.Point(246, 76)
        Me.TStat.TabIndex = 8
        Me.TStat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TStat.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.TStat.BackColor = System.Drawing.SystemColors.Control
        Me.TStat.Enabled = True
        Me.TStat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TStat.Cursor = System.Windows.Forms.Cursors.Default
        Me.TStat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TStat.UseMnemonic = True
        Me.TStat.Visible = True
        Me.TStat.AutoSize = False
        Me.TStat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TStat.Name = "TStat"
		' 
		' RunTests2
		' 
		Me.RunTests2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.RunTests2.Text = "Run Tests 8/29/08"
        Me.RunTests2.Size = New System.Drawing.Size(183, 71)
        Me.RunTests2.Location = New System.Drawing.Point(28, 54)
		Me.RunTests2.TabIndex = 6
		Me.RunTests2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RunTests2.BackColor = System.Drawing.SystemColors.Control
		Me.RunTests2.CausesValidation = True
		Me.RunTests2.Enabled = True
		Me.RunTests2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.RunTests2.Cursor = System.Windows.Forms.Cursors.Default
		Me.RunTests2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunTests2.TabStop = True
		Me.RunTests2.Name = "RunTests2"
		' 
		' FilePathText
		' 
		Me.FilePathText.AutoSize = False
        Me.FilePathText.Size = New System.Drawing.Size(493, 19)
        Me.FilePathText.Location = New System.Drawing.Point(32, 152)
		Me.FilePathText.TabIndex = 7
        Me.FilePathText.Text = "C:\Rad Hard\experiments\etc\"
		Me.FilePathText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FilePathText.AcceptsReturn = True
		Me.FilePathText.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.FilePathText.BackColor = System.Drawing.SystemColors.Window
		Me.FilePathText.CausesValidation = True
		Me.FilePathText.Enabled = True
		Me.FilePathText.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FilePathText.HideSelection = True
		Me.FilePathText.ReadOnly = False
		Me.FilePathText.MaxLength = 0
		Me.FilePathText.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.FilePathText.Multiline = False
		Me.FilePathText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FilePathText.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.FilePathText.TabStop = True
		Me.FilePathText.Visible = True
		Me.FilePathText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.FilePathText.Name = "FilePathText"
		' 
		' _SSTab1_TabPage2
		' 
		Me._SSTab1_TabPage2.Text = "Tab 2"
		' 
		' MPForm
		' 
		Me.Controls.Add(SSTab1)
		SSTab1.Controls.Add(_SSTab1_TabPage0)
		SSTab1.Controls.Add(_SSTab1_TabPage1)
		SSTab1.Controls.Add(_SSTab1_TabPage2)
		_SSTab1_TabPage0.Controls.Add(Frame1)
		Frame1.Controls.Add(AllCheck)
		Frame1.Controls.Add(LinearityCheck)
		Frame1.Controls.Add(GainCheck)
		Frame1.Controls.Add(OffsetCheck)
		_SSTab1_TabPage1.Controls.Add(TStat)
		_SSTab1_TabPage1.Controls.Add(RunTests2)
        _SSTab1_TabPage1.Controls.Add(FilePathText)
		SSTab1.ResumeLayout(False)
		_SSTab1_TabPage0.ResumeLayout(False)
		Frame1.ResumeLayout(False)
		_SSTab1_TabPage1.ResumeLayout(False)
		Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
