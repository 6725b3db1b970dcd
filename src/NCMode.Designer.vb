<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class NCMode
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
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents NClist As System.Windows.Forms.ListBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(NCMode))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Command5 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.NClist = New System.Windows.Forms.ListBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        Me.Text = "Non Continuous Mode Evaluation"
        Me.ClientSize = New System.Drawing.Size(798, 440)
        Me.Location = New System.Drawing.Point(4, 23)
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
        Me.Name = "NCMode"
        Me.Command5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command5.Text = "clear list"
        Me.Command5.Size = New System.Drawing.Size(153, 67)
        Me.Command5.Location = New System.Drawing.Point(22, 360)
        Me.Command5.TabIndex = 5
        Me.Command5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.CausesValidation = True
        Me.Command5.Enabled = True
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.TabStop = True
        Me.Command5.Name = "Command5"
        Me.Command4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command4.Text = "Write Regs, Take Data"
        Me.Command4.Size = New System.Drawing.Size(159, 63)
        Me.Command4.Location = New System.Drawing.Point(24, 276)
        Me.Command4.TabIndex = 4
        Me.Command4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.CausesValidation = True
        Me.Command4.Enabled = True
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.TabStop = True
        Me.Command4.Name = "Command4"
        Me.NClist.Size = New System.Drawing.Size(465, 410)
        Me.NClist.Location = New System.Drawing.Point(254, 14)
        Me.NClist.TabIndex = 3
        Me.NClist.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NClist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NClist.BackColor = System.Drawing.SystemColors.Window
        Me.NClist.CausesValidation = True
        Me.NClist.Enabled = True
        Me.NClist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NClist.IntegralHeight = True
        Me.NClist.Cursor = System.Windows.Forms.Cursors.Default
        Me.NClist.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.NClist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NClist.Sorted = False
        Me.NClist.TabStop = True
        Me.NClist.Visible = True
        Me.NClist.MultiColumn = False
        Me.NClist.Name = "NClist"
        Me.Command3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command3.Text = "Incr Wait Times"
        Me.Command3.Size = New System.Drawing.Size(157, 55)
        Me.Command3.Location = New System.Drawing.Point(24, 194)
        Me.Command3.TabIndex = 2
        Me.Command3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.CausesValidation = True
        Me.Command3.Enabled = True
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.TabStop = True
        Me.Command3.Name = "Command3"
        Me.Command2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command2.Text = "Reset Wait Times"
        Me.Command2.Size = New System.Drawing.Size(155, 51)
        Me.Command2.Location = New System.Drawing.Point(24, 110)
        Me.Command2.TabIndex = 1
        Me.Command2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.CausesValidation = True
        Me.Command2.Enabled = True
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.TabStop = True
        Me.Command2.Name = "Command2"
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command1.Text = "Decr CONV Int"
        Me.Command1.Size = New System.Drawing.Size(151, 51)
        Me.Command1.Location = New System.Drawing.Point(24, 26)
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
        Me.Controls.Add(Command5)
        Me.Controls.Add(Command4)
        Me.Controls.Add(NClist)
        Me.Controls.Add(Command3)
        Me.Controls.Add(Command2)
        Me.Controls.Add(Command1)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region 
End Class
