<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPGA_Output
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ZGfos = New ZedGraph.ZedGraphControl
        Me.PlotFPGASignals = New System.Windows.Forms.Button
        Me.TimingGroupBox = New System.Windows.Forms.GroupBox
        Me.SlewBitCheck = New System.Windows.Forms.CheckBox
        Me.label100 = New System.Windows.Forms.Label
        Me.label101 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.label102 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CONVFallTime = New System.Windows.Forms.TextBox
        Me.CLKFallTime = New System.Windows.Forms.TextBox
        Me.CONVRiseTime = New System.Windows.Forms.TextBox
        Me.CLKRiseTime = New System.Windows.Forms.TextBox
        Me.CLKstoDVALIDn = New System.Windows.Forms.TextBox
        Me.DVALIDnFallTime = New System.Windows.Forms.TextBox
        Me.DOUTFallTime = New System.Windows.Forms.TextBox
        Me.DCLKFallTime = New System.Windows.Forms.TextBox
        Me.DVALIDnRiseTime = New System.Windows.Forms.TextBox
        Me.DOUTRiseTime = New System.Windows.Forms.TextBox
        Me.DCLKRiseTime = New System.Windows.Forms.TextBox
        Me.ZoomFitAll = New System.Windows.Forms.Button
        Me.TimingGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZGfos
        '
        Me.ZGfos.Location = New System.Drawing.Point(0, 3)
        Me.ZGfos.Name = "ZGfos"
        Me.ZGfos.ScrollGrace = 0
        Me.ZGfos.ScrollMaxX = 0
        Me.ZGfos.ScrollMaxY = 0
        Me.ZGfos.ScrollMaxY2 = 0
        Me.ZGfos.ScrollMinX = 0
        Me.ZGfos.ScrollMinY = 0
        Me.ZGfos.ScrollMinY2 = 0
        Me.ZGfos.Size = New System.Drawing.Size(731, 412)
        Me.ZGfos.TabIndex = 0
        '
        'PlotFPGASignals
        '
        Me.PlotFPGASignals.Location = New System.Drawing.Point(8, 422)
        Me.PlotFPGASignals.Name = "PlotFPGASignals"
        Me.PlotFPGASignals.Size = New System.Drawing.Size(350, 32)
        Me.PlotFPGASignals.TabIndex = 1
        Me.PlotFPGASignals.Text = "Plot CLK, DCLK, DOUT, DVALIDn, CONV (Continuous Mode)"
        Me.PlotFPGASignals.UseVisualStyleBackColor = True
        '
        'TimingGroupBox
        '
        Me.TimingGroupBox.Controls.Add(Me.SlewBitCheck)
        Me.TimingGroupBox.Controls.Add(Me.label100)
        Me.TimingGroupBox.Controls.Add(Me.label101)
        Me.TimingGroupBox.Controls.Add(Me.Label8)
        Me.TimingGroupBox.Controls.Add(Me.Label2)
        Me.TimingGroupBox.Controls.Add(Me.Label7)
        Me.TimingGroupBox.Controls.Add(Me.Label4)
        Me.TimingGroupBox.Controls.Add(Me.Label6)
        Me.TimingGroupBox.Controls.Add(Me.Label3)
        Me.TimingGroupBox.Controls.Add(Me.label102)
        Me.TimingGroupBox.Controls.Add(Me.Label5)
        Me.TimingGroupBox.Controls.Add(Me.Label1)
        Me.TimingGroupBox.Controls.Add(Me.CONVFallTime)
        Me.TimingGroupBox.Controls.Add(Me.CLKFallTime)
        Me.TimingGroupBox.Controls.Add(Me.CONVRiseTime)
        Me.TimingGroupBox.Controls.Add(Me.CLKRiseTime)
        Me.TimingGroupBox.Controls.Add(Me.CLKstoDVALIDn)
        Me.TimingGroupBox.Controls.Add(Me.DVALIDnFallTime)
        Me.TimingGroupBox.Controls.Add(Me.DOUTFallTime)
        Me.TimingGroupBox.Controls.Add(Me.DCLKFallTime)
        Me.TimingGroupBox.Controls.Add(Me.DVALIDnRiseTime)
        Me.TimingGroupBox.Controls.Add(Me.DOUTRiseTime)
        Me.TimingGroupBox.Controls.Add(Me.DCLKRiseTime)
        Me.TimingGroupBox.Location = New System.Drawing.Point(12, 460)
        Me.TimingGroupBox.Name = "TimingGroupBox"
        Me.TimingGroupBox.Size = New System.Drawing.Size(717, 122)
        Me.TimingGroupBox.TabIndex = 2
        Me.TimingGroupBox.TabStop = False
        Me.TimingGroupBox.Text = "Timing"
        '
        'SlewBitCheck
        '
        Me.SlewBitCheck.AutoSize = True
        Me.SlewBitCheck.Checked = True
        Me.SlewBitCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SlewBitCheck.Location = New System.Drawing.Point(610, 93)
        Me.SlewBitCheck.Name = "SlewBitCheck"
        Me.SlewBitCheck.Size = New System.Drawing.Size(64, 17)
        Me.SlewBitCheck.TabIndex = 2
        Me.SlewBitCheck.Text = "Slew Bit"
        Me.SlewBitCheck.UseVisualStyleBackColor = True
        '
        'label100
        '
        Me.label100.AutoSize = True
        Me.label100.Location = New System.Drawing.Point(470, 68)
        Me.label100.Name = "label100"
        Me.label100.Size = New System.Drawing.Size(92, 13)
        Me.label100.TabIndex = 1
        Me.label100.Text = "CLKs to DVALIDn"
        '
        'label101
        '
        Me.label101.AutoSize = True
        Me.label101.Location = New System.Drawing.Point(470, 46)
        Me.label101.Name = "label101"
        Me.label101.Size = New System.Drawing.Size(119, 13)
        Me.label101.TabIndex = 1
        Me.label101.Text = "DVALIDn Fall Time (nS)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(238, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "DOUT Fall Time (nS)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "DCLK Fall Time (nS)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(238, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "CONV Fall Time (nS)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "CLK Fall Time (nS)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(238, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "CONV Rise Time (nS)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "CLK Rise Time (nS)"
        '
        'label102
        '
        Me.label102.AutoSize = True
        Me.label102.Location = New System.Drawing.Point(470, 24)
        Me.label102.Name = "label102"
        Me.label102.Size = New System.Drawing.Size(124, 13)
        Me.label102.TabIndex = 1
        Me.label102.Text = "DVALIDn Rise Time (nS)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(238, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "DOUT Rise Time (nS)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "DCLK Rise Time (nS)"
        '
        'CONVFallTime
        '
        Me.CONVFallTime.Location = New System.Drawing.Point(356, 89)
        Me.CONVFallTime.Name = "CONVFallTime"
        Me.CONVFallTime.Size = New System.Drawing.Size(100, 20)
        Me.CONVFallTime.TabIndex = 0
        Me.CONVFallTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CLKFallTime
        '
        Me.CLKFallTime.Location = New System.Drawing.Point(120, 89)
        Me.CLKFallTime.Name = "CLKFallTime"
        Me.CLKFallTime.Size = New System.Drawing.Size(100, 20)
        Me.CLKFallTime.TabIndex = 0
        Me.CLKFallTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CONVRiseTime
        '
        Me.CONVRiseTime.Location = New System.Drawing.Point(356, 67)
        Me.CONVRiseTime.Name = "CONVRiseTime"
        Me.CONVRiseTime.Size = New System.Drawing.Size(100, 20)
        Me.CONVRiseTime.TabIndex = 0
        Me.CONVRiseTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CLKRiseTime
        '
        Me.CLKRiseTime.Location = New System.Drawing.Point(120, 67)
        Me.CLKRiseTime.Name = "CLKRiseTime"
        Me.CLKRiseTime.Size = New System.Drawing.Size(100, 20)
        Me.CLKRiseTime.TabIndex = 0
        Me.CLKRiseTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CLKstoDVALIDn
        '
        Me.CLKstoDVALIDn.Location = New System.Drawing.Point(602, 66)
        Me.CLKstoDVALIDn.Name = "CLKstoDVALIDn"
        Me.CLKstoDVALIDn.Size = New System.Drawing.Size(100, 20)
        Me.CLKstoDVALIDn.TabIndex = 0
        Me.CLKstoDVALIDn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DVALIDnFallTime
        '
        Me.DVALIDnFallTime.Location = New System.Drawing.Point(602, 44)
        Me.DVALIDnFallTime.Name = "DVALIDnFallTime"
        Me.DVALIDnFallTime.Size = New System.Drawing.Size(100, 20)
        Me.DVALIDnFallTime.TabIndex = 0
        Me.DVALIDnFallTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DOUTFallTime
        '
        Me.DOUTFallTime.Location = New System.Drawing.Point(356, 44)
        Me.DOUTFallTime.Name = "DOUTFallTime"
        Me.DOUTFallTime.Size = New System.Drawing.Size(100, 20)
        Me.DOUTFallTime.TabIndex = 0
        Me.DOUTFallTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DCLKFallTime
        '
        Me.DCLKFallTime.Location = New System.Drawing.Point(120, 44)
        Me.DCLKFallTime.Name = "DCLKFallTime"
        Me.DCLKFallTime.Size = New System.Drawing.Size(100, 20)
        Me.DCLKFallTime.TabIndex = 0
        Me.DCLKFallTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DVALIDnRiseTime
        '
        Me.DVALIDnRiseTime.Location = New System.Drawing.Point(602, 21)
        Me.DVALIDnRiseTime.Name = "DVALIDnRiseTime"
        Me.DVALIDnRiseTime.Size = New System.Drawing.Size(100, 20)
        Me.DVALIDnRiseTime.TabIndex = 0
        Me.DVALIDnRiseTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DOUTRiseTime
        '
        Me.DOUTRiseTime.Location = New System.Drawing.Point(356, 21)
        Me.DOUTRiseTime.Name = "DOUTRiseTime"
        Me.DOUTRiseTime.Size = New System.Drawing.Size(100, 20)
        Me.DOUTRiseTime.TabIndex = 0
        Me.DOUTRiseTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DCLKRiseTime
        '
        Me.DCLKRiseTime.Location = New System.Drawing.Point(120, 21)
        Me.DCLKRiseTime.Name = "DCLKRiseTime"
        Me.DCLKRiseTime.Size = New System.Drawing.Size(100, 20)
        Me.DCLKRiseTime.TabIndex = 0
        Me.DCLKRiseTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ZoomFitAll
        '
        Me.ZoomFitAll.Location = New System.Drawing.Point(362, 421)
        Me.ZoomFitAll.Name = "ZoomFitAll"
        Me.ZoomFitAll.Size = New System.Drawing.Size(113, 29)
        Me.ZoomFitAll.TabIndex = 3
        Me.ZoomFitAll.Text = "Zoom Fit All"
        Me.ZoomFitAll.UseVisualStyleBackColor = True
        '
        'FPGA_Output
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 593)
        Me.Controls.Add(Me.ZoomFitAll)
        Me.Controls.Add(Me.TimingGroupBox)
        Me.Controls.Add(Me.PlotFPGASignals)
        Me.Controls.Add(Me.ZGfos)
        Me.Name = "FPGA_Output"
        Me.Text = "FPGA Output Signals"
        Me.TimingGroupBox.ResumeLayout(False)
        Me.TimingGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ZGfos As ZedGraph.ZedGraphControl
    Friend WithEvents PlotFPGASignals As System.Windows.Forms.Button
    Friend WithEvents TimingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CONVFallTime As System.Windows.Forms.TextBox
    Friend WithEvents CLKFallTime As System.Windows.Forms.TextBox
    Friend WithEvents CONVRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents CLKRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents DOUTFallTime As System.Windows.Forms.TextBox
    Friend WithEvents DCLKFallTime As System.Windows.Forms.TextBox
    Friend WithEvents DOUTRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents DCLKRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents label101 As System.Windows.Forms.Label
    Friend WithEvents label102 As System.Windows.Forms.Label
    Friend WithEvents DVALIDnFallTime As System.Windows.Forms.TextBox
    Friend WithEvents DVALIDnRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents label100 As System.Windows.Forms.Label
    Friend WithEvents CLKstoDVALIDn As System.Windows.Forms.TextBox
    Friend WithEvents SlewBitCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ZoomFitAll As System.Windows.Forms.Button
End Class
