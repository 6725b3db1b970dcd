<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class OutputPatternForm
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
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents DivisorLine2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents DivisorLine1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents ConvertHigh3 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents DCLK2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents DCLK1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents DVALIDn2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents ConvertLow2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents DVALIDn1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ConvertHigh1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(OutputPatternForm))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.DivisorLine2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.DivisorLine1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ConvertHigh3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.DCLK2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DCLK1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.DVALIDn2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ConvertLow2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DVALIDn1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ConvertHigh1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Output Patterns"
        Me.ClientSize = New System.Drawing.Size(529, 134)
        Me.Location = New System.Drawing.Point(107, 266)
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
        Me.Name = "OutputPatternForm"
        '
        'Command1
        '
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command1.Text = "Show Location of DCLKs"
        Me.Command1.Size = New System.Drawing.Size(193, 28)
        Me.Command1.Location = New System.Drawing.Point(174, 93)
        Me.Command1.TabIndex = 0
        Me.Command1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = True
        Me.Command1.Enabled = True
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.TabStop = True
        Me.Command1.Name = "Command1"
        '
        'DivisorLine2
        '
        Me.DivisorLine2.X1 = 3
        Me.DivisorLine2.X2 = 510
        Me.DivisorLine2.Y1 = 60
        Me.DivisorLine2.Y2 = 60
        Me.DivisorLine2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.DivisorLine2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DivisorLine2.BorderWidth = 1
        Me.DivisorLine2.Visible = True
        Me.DivisorLine2.Name = "DivisorLine2"
        '
        'DivisorLine1
        '
        Me.DivisorLine1.X1 = 3
        Me.DivisorLine1.X2 = 510
        Me.DivisorLine1.Y1 = 36
        Me.DivisorLine1.Y2 = 36
        Me.DivisorLine1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.DivisorLine1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DivisorLine1.BorderWidth = 1
        Me.DivisorLine1.Visible = True
        Me.DivisorLine1.Name = "DivisorLine1"
        '
        'ConvertHigh3
        '
        Me.ConvertHigh3.BorderWidth = 3
        Me.ConvertHigh3.X1 = 63
        Me.ConvertHigh3.X2 = 201
        Me.ConvertHigh3.Y1 = 30
        Me.ConvertHigh3.Y2 = 30
        Me.ConvertHigh3.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ConvertHigh3.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ConvertHigh3.Visible = True
        Me.ConvertHigh3.Name = "ConvertHigh3"
        '
        'DCLK2
        '
        Me.DCLK2.BorderColor = System.Drawing.Color.Red
        Me.DCLK2.BorderWidth = 3
        Me.DCLK2.X1 = 72
        Me.DCLK2.X2 = 150
        Me.DCLK2.Y1 = 75
        Me.DCLK2.Y2 = 75
        Me.DCLK2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DCLK2.Visible = True
        Me.DCLK2.Name = "DCLK2"
        '
        'Label3
        '
        Me.Label3.Text = "DCLK:"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.Location = New System.Drawing.Point(3, 66)
        Me.Label3.TabIndex = 3
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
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
        'DCLK1
        '
        Me.DCLK1.BorderColor = System.Drawing.Color.Red
        Me.DCLK1.BorderWidth = 3
        Me.DCLK1.X1 = 63
        Me.DCLK1.X2 = 156
        Me.DCLK1.Y1 = 69
        Me.DCLK1.Y2 = 69
        Me.DCLK1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DCLK1.Visible = True
        Me.DCLK1.Name = "DCLK1"
        '
        'DVALIDn2
        '
        Me.DVALIDn2.BorderColor = System.Drawing.Color.Blue
        Me.DVALIDn2.BorderWidth = 3
        Me.DVALIDn2.X1 = 72
        Me.DVALIDn2.X2 = 72
        Me.DVALIDn2.Y1 = 51
        Me.DVALIDn2.Y2 = 39
        Me.DVALIDn2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DVALIDn2.Visible = True
        Me.DVALIDn2.Name = "DVALIDn2"
        '
        'ConvertLow2
        '
        Me.ConvertLow2.BorderWidth = 3
        Me.ConvertLow2.X1 = 60
        Me.ConvertLow2.X2 = 213
        Me.ConvertLow2.Y1 = 24
        Me.ConvertLow2.Y2 = 24
        Me.ConvertLow2.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ConvertLow2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ConvertLow2.Visible = True
        Me.ConvertLow2.Name = "ConvertLow2"
        '
        'Label2
        '
        Me.Label2.Text = "DVALIDn:"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.TabIndex = 2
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
        '
        'DVALIDn1
        '
        Me.DVALIDn1.BorderColor = System.Drawing.Color.Blue
        Me.DVALIDn1.BorderWidth = 3
        Me.DVALIDn1.X1 = 66
        Me.DVALIDn1.X2 = 66
        Me.DVALIDn1.Y1 = 51
        Me.DVALIDn1.Y2 = 39
        Me.DVALIDn1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.DVALIDn1.Visible = True
        Me.DVALIDn1.Name = "DVALIDn1"
        '
        'Label1
        '
        Me.Label1.Text = "CONVERT:"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.Location = New System.Drawing.Point(3, 18)
        Me.Label1.TabIndex = 1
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
        '
        'ConvertHigh1
        '
        Me.ConvertHigh1.BorderWidth = 3
        Me.ConvertHigh1.X1 = 63
        Me.ConvertHigh1.X2 = 201
        Me.ConvertHigh1.Y1 = 18
        Me.ConvertHigh1.Y2 = 18
        Me.ConvertHigh1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.ConvertHigh1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.ConvertHigh1.Visible = True
        Me.ConvertHigh1.Name = "ConvertHigh1"
        '
        'OutputPatternForm
        '
        Me.Controls.Add(Me.Command1)
        Me.ShapeContainer1.Shapes.Add(Me.DivisorLine2)
        Me.ShapeContainer1.Shapes.Add(Me.DivisorLine1)
        Me.ShapeContainer1.Shapes.Add(Me.ConvertHigh3)
        Me.ShapeContainer1.Shapes.Add(Me.DCLK2)
        Me.Controls.Add(Me.Label3)
        Me.ShapeContainer1.Shapes.Add(Me.DCLK1)
        Me.ShapeContainer1.Shapes.Add(Me.DVALIDn2)
        Me.ShapeContainer1.Shapes.Add(Me.ConvertLow2)
        Me.Controls.Add(Me.Label2)
        Me.ShapeContainer1.Shapes.Add(Me.DVALIDn1)
        Me.Controls.Add(Me.Label1)
        Me.ShapeContainer1.Shapes.Add(Me.ConvertHigh1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
