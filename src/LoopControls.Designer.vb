<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoopControls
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SetupSaveFile = New System.Windows.Forms.Button()
        Me.SaveFileText = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProjectedCONVIterationsText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EndCONVText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StepCONVText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StartCONVText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LoopCONV = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ProjectedDCLKWaitIterationsText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EndDCLKWaitText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StepDCLKWaitText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StartDCLKWaitText = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LoopDCLKWait = New System.Windows.Forms.CheckBox()
        Me.StartLoopTest = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TM6Noise = New System.Windows.Forms.CheckBox()
        Me.TM1Noise = New System.Windows.Forms.CheckBox()
        Me.TM0Noise = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RangeCheck = New System.Windows.Forms.CheckBox()
        Me.DoRangeNoiseSweep = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupSaveFile
        '
        Me.SetupSaveFile.Location = New System.Drawing.Point(23, 20)
        Me.SetupSaveFile.Name = "SetupSaveFile"
        Me.SetupSaveFile.Size = New System.Drawing.Size(110, 27)
        Me.SetupSaveFile.TabIndex = 0
        Me.SetupSaveFile.Text = "Setup Save File"
        Me.SetupSaveFile.UseVisualStyleBackColor = True
        '
        'SaveFileText
        '
        Me.SaveFileText.Location = New System.Drawing.Point(137, 24)
        Me.SaveFileText.Name = "SaveFileText"
        Me.SaveFileText.Size = New System.Drawing.Size(480, 20)
        Me.SaveFileText.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProjectedCONVIterationsText)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.EndCONVText)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.StepCONVText)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.StartCONVText)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LoopCONV)
        Me.GroupBox1.Location = New System.Drawing.Point(31, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 63)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CONV"
        '
        'ProjectedCONVIterationsText
        '
        Me.ProjectedCONVIterationsText.Location = New System.Drawing.Point(264, 34)
        Me.ProjectedCONVIterationsText.Name = "ProjectedCONVIterationsText"
        Me.ProjectedCONVIterationsText.Size = New System.Drawing.Size(90, 20)
        Me.ProjectedCONVIterationsText.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Projected Iterations"
        '
        'EndCONVText
        '
        Me.EndCONVText.Location = New System.Drawing.Point(175, 34)
        Me.EndCONVText.Name = "EndCONVText"
        Me.EndCONVText.Size = New System.Drawing.Size(66, 20)
        Me.EndCONVText.TabIndex = 6
        Me.EndCONVText.Text = "1800"
        Me.EndCONVText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(179, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "End CONV"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StepCONVText
        '
        Me.StepCONVText.Location = New System.Drawing.Point(107, 34)
        Me.StepCONVText.Name = "StepCONVText"
        Me.StepCONVText.Size = New System.Drawing.Size(66, 20)
        Me.StepCONVText.TabIndex = 4
        Me.StepCONVText.Text = "10"
        Me.StepCONVText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(128, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Step"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartCONVText
        '
        Me.StartCONVText.Location = New System.Drawing.Point(38, 34)
        Me.StartCONVText.Name = "StartCONVText"
        Me.StartCONVText.Size = New System.Drawing.Size(66, 20)
        Me.StartCONVText.TabIndex = 2
        Me.StartCONVText.Text = "1600"
        Me.StartCONVText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Start CONV"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoopCONV
        '
        Me.LoopCONV.AutoSize = True
        Me.LoopCONV.Location = New System.Drawing.Point(14, 28)
        Me.LoopCONV.Name = "LoopCONV"
        Me.LoopCONV.Size = New System.Drawing.Size(15, 14)
        Me.LoopCONV.TabIndex = 0
        Me.LoopCONV.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ProjectedDCLKWaitIterationsText)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.EndDCLKWaitText)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.StepDCLKWaitText)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.StartDCLKWaitText)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.LoopDCLKWait)
        Me.GroupBox2.Location = New System.Drawing.Point(31, 137)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(365, 63)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DCLK Wait"
        '
        'ProjectedDCLKWaitIterationsText
        '
        Me.ProjectedDCLKWaitIterationsText.Location = New System.Drawing.Point(264, 34)
        Me.ProjectedDCLKWaitIterationsText.Name = "ProjectedDCLKWaitIterationsText"
        Me.ProjectedDCLKWaitIterationsText.Size = New System.Drawing.Size(90, 20)
        Me.ProjectedDCLKWaitIterationsText.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Projected Iterations"
        '
        'EndDCLKWaitText
        '
        Me.EndDCLKWaitText.Location = New System.Drawing.Point(175, 34)
        Me.EndDCLKWaitText.Name = "EndDCLKWaitText"
        Me.EndDCLKWaitText.Size = New System.Drawing.Size(66, 20)
        Me.EndDCLKWaitText.TabIndex = 6
        Me.EndDCLKWaitText.Text = "200"
        Me.EndDCLKWaitText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(167, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "End DCLK Wait"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StepDCLKWaitText
        '
        Me.StepDCLKWaitText.Location = New System.Drawing.Point(107, 34)
        Me.StepDCLKWaitText.Name = "StepDCLKWaitText"
        Me.StepDCLKWaitText.Size = New System.Drawing.Size(66, 20)
        Me.StepDCLKWaitText.TabIndex = 4
        Me.StepDCLKWaitText.Text = "1"
        Me.StepDCLKWaitText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(128, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Step"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartDCLKWaitText
        '
        Me.StartDCLKWaitText.Location = New System.Drawing.Point(38, 34)
        Me.StartDCLKWaitText.Name = "StartDCLKWaitText"
        Me.StartDCLKWaitText.Size = New System.Drawing.Size(66, 20)
        Me.StartDCLKWaitText.TabIndex = 2
        Me.StartDCLKWaitText.Text = "10"
        Me.StartDCLKWaitText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Start DCLK Wait"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoopDCLKWait
        '
        Me.LoopDCLKWait.AutoSize = True
        Me.LoopDCLKWait.Location = New System.Drawing.Point(14, 28)
        Me.LoopDCLKWait.Name = "LoopDCLKWait"
        Me.LoopDCLKWait.Size = New System.Drawing.Size(15, 14)
        Me.LoopDCLKWait.TabIndex = 0
        Me.LoopDCLKWait.UseVisualStyleBackColor = True
        '
        'StartLoopTest
        '
        Me.StartLoopTest.Location = New System.Drawing.Point(399, 77)
        Me.StartLoopTest.Name = "StartLoopTest"
        Me.StartLoopTest.Size = New System.Drawing.Size(188, 45)
        Me.StartLoopTest.TabIndex = 4
        Me.StartLoopTest.Text = "Start Loop Test"
        Me.StartLoopTest.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TM6Noise)
        Me.GroupBox3.Controls.Add(Me.TM1Noise)
        Me.GroupBox3.Controls.Add(Me.TM0Noise)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.RangeCheck)
        Me.GroupBox3.Location = New System.Drawing.Point(32, 258)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(365, 63)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Noise in all Ranges"
        '
        'TM6Noise
        '
        Me.TM6Noise.AutoSize = True
        Me.TM6Noise.Checked = True
        Me.TM6Noise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TM6Noise.Location = New System.Drawing.Point(177, 27)
        Me.TM6Noise.Name = "TM6Noise"
        Me.TM6Noise.Size = New System.Drawing.Size(48, 17)
        Me.TM6Noise.TabIndex = 11
        Me.TM6Noise.Text = "TM6"
        Me.TM6Noise.UseVisualStyleBackColor = True
        '
        'TM1Noise
        '
        Me.TM1Noise.AutoSize = True
        Me.TM1Noise.Checked = True
        Me.TM1Noise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TM1Noise.Location = New System.Drawing.Point(124, 27)
        Me.TM1Noise.Name = "TM1Noise"
        Me.TM1Noise.Size = New System.Drawing.Size(48, 17)
        Me.TM1Noise.TabIndex = 10
        Me.TM1Noise.Text = "TM1"
        Me.TM1Noise.UseVisualStyleBackColor = True
        '
        'TM0Noise
        '
        Me.TM0Noise.AutoSize = True
        Me.TM0Noise.Location = New System.Drawing.Point(71, 27)
        Me.TM0Noise.Name = "TM0Noise"
        Me.TM0Noise.Size = New System.Drawing.Size(48, 17)
        Me.TM0Noise.TabIndex = 9
        Me.TM0Noise.Text = "TM0"
        Me.TM0Noise.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(264, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(90, 20)
        Me.TextBox1.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(259, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Projected Iterations"
        '
        'RangeCheck
        '
        Me.RangeCheck.AutoSize = True
        Me.RangeCheck.Location = New System.Drawing.Point(14, 28)
        Me.RangeCheck.Name = "RangeCheck"
        Me.RangeCheck.Size = New System.Drawing.Size(15, 14)
        Me.RangeCheck.TabIndex = 0
        Me.RangeCheck.UseVisualStyleBackColor = True
        '
        'DoRangeNoiseSweep
        '
        Me.DoRangeNoiseSweep.Location = New System.Drawing.Point(404, 265)
        Me.DoRangeNoiseSweep.Name = "DoRangeNoiseSweep"
        Me.DoRangeNoiseSweep.Size = New System.Drawing.Size(188, 45)
        Me.DoRangeNoiseSweep.TabIndex = 6
        Me.DoRangeNoiseSweep.Text = "Do Range Sweeps for Noise"
        Me.DoRangeNoiseSweep.UseVisualStyleBackColor = True
        '
        'LoopControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 583)
        Me.Controls.Add(Me.DoRangeNoiseSweep)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StartLoopTest)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SaveFileText)
        Me.Controls.Add(Me.SetupSaveFile)
        Me.Name = "LoopControls"
        Me.Text = "Loop Controls"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SetupSaveFile As System.Windows.Forms.Button
    Friend WithEvents SaveFileText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EndCONVText As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StepCONVText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StartCONVText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LoopCONV As System.Windows.Forms.CheckBox
    Friend WithEvents ProjectedCONVIterationsText As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProjectedDCLKWaitIterationsText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EndDCLKWaitText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StepDCLKWaitText As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StartDCLKWaitText As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LoopDCLKWait As System.Windows.Forms.CheckBox
    Friend WithEvents StartLoopTest As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RangeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TM6Noise As System.Windows.Forms.CheckBox
    Friend WithEvents TM1Noise As System.Windows.Forms.CheckBox
    Friend WithEvents TM0Noise As System.Windows.Forms.CheckBox
    Friend WithEvents DoRangeNoiseSweep As System.Windows.Forms.Button
End Class
